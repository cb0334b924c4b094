' Runs a document-entry screen for asset lines. A list page shows headers filtered by a find bar,
' and a document page holds header controls bound to List.ListBind and a detail grid over
' List.DetailData. Me_Load prepares the transaction settings, grids, combos, find bar and bindings
' in a fixed order. The inherited iStatus acts as the mode: 0 or 1 while browsing (no rows or some
' rows), 2 while adding and 3 while editing, and most handlers return early in modes that do not
' allow them. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP


Public Class FA_frmAdjust
    ''' <summary>
    ''' Holds header and detail data. ListBind feeds both the list grid and every bound header
    ''' control, and DetailData feeds the detail grid.
    ''' </summary>
    Private Property List As New FA_clsAdjust
    ''' <summary>
    ''' Used only in ClickSave, where it saves under a fresh session ID before List saves with that
    ''' same ID.
    ''' </summary>
    Private Property Dev As New GA_clsEntryDev
    ''' <summary>
    ''' Applies the stored layout keyed by MenuID, then turns on checkbox row selection, which
    ''' ClickPrint reads through GetSelectedRows.
    ''' </summary>
    Private Sub GridList()
        Dim Obj As New JS_GridLayout

        With Obj
            .GridID = MenuAllow.MenuID
            .GridView = Me.dgvList
            .GridLayout()
        End With

        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

    End Sub

    ''' <summary>
    ''' The default filter depends on Trans.iLoad: 1 limits rows to the current document date, and
    ''' any other value uses a Like match on the current period.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Items As New JS_Find

        Select Case List.Trans.iLoad
            Case 1  'Ngay
                With Items
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else 'thang
                With Items
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1
            .FindDefaultAdd(Items)
            .Except = " (G.TransID='FA') AND (G.SysID != 'FB')"

            ' For non-admin users, hides documents with A.iSPC above 1 that another user created.
            ' Single quotes in the login ID are doubled so it stays one SQL literal, e.g. ab'c
            ' becomes ab''c.
            If Not JS_IsAdmin Then .Except = .Except & " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Drill-down to one document: when MenuAllow.EntryID carries a document number, the default
    ''' filter is replaced by a DocumentID match and the search runs.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then
            Return
        End If

        ' Skipped in modes 2 and 3 so no search runs under an unsaved entry.
        If iStatus > 1 Then
            Return
        End If

        Dim Items As New JS_Find

        With Items
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(Items)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing the ID makes later activations skip the drill-down until a new ID arrives.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Fills the header combos: unlocked branches under the menu's permissions, unlocked vendor
    ''' objects, and three system code lists that differ only by FilterID.
    ''' </summary>
    Private Sub ComboLoad()
        Dim BranchList As New CL.AD_cmbBranchList

        With BranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim ObjectList As New CL.CL_cmbObjectList

        With ObjectList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0) AND (IsVendor=1)"
            .DataLoad()
        End With
        
        Dim iDataList = New CL.AP_cmbSystemList
        With iDataList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim iAppList = New CL.AP_cmbSystemList
        With iAppList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim iClosedList = New CL.AP_cmbSystemList
        With iClosedList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

    ''' <summary>
    ''' All controls bind to the same ListBind, so any Position change (grid selection, delete,
    ''' undo) refreshes them together. Adding a binding twice for the same property throws, so this
    ''' runs once from Me_Load.
    ''' </summary>
    Private Sub DataBind()

        With txtMRowID
            .DataBindings.Add("Text", List.ListBind, "MRowID", True)
        End With

        With txtDocumentID
            .DataBindings.Add("Text", List.ListBind, "DocumentID", True)
        End With

        With cldDocumentDate
            .DataBindings.Add("DateTime", List.ListBind, "DocumentDate", True)
        End With

        With cmbBranchID
            .DataBindings.Add("Text", List.ListBind, "BranchID", True)
        End With

        With cmbObjectID
            .DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        End With

        With txtMemo1
            .DataBindings.Add("Text", List.ListBind, "Memo1", True)
        End With

        With txtMemo2
            .DataBindings.Add("Text", List.ListBind, "Memo2", True)
        End With

        With cmbiData
            .DataBindings.Add("Text", List.ListBind, "iData", True)
        End With

        With cmbiApp
            .DataBindings.Add("Text", List.ListBind, "iApp", True)
        End With

        With cmbiClosed
            .DataBindings.Add("Text", List.ListBind, "iClosed", True)
        End With

    End Sub

    ''' <summary>
    ''' Reloads the headers with the find bar's WHERE text and rebinds the list grid and action bar;
    ''' dgvList_DataSourceChanged then resets iStatus from the row count.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Shows the document page and passes the current mode, menu, row ID, branch and date to the
    ''' action bar, so its checks see the current header values.
    ''' </summary>
    Private Sub SetActionBar()
        Me.tabList.SelectedTabPage = Me.pageDoc

        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True

            'Data Bar
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = Me.txtMRowID.Text
            .Info.BranchID = Me.cmbBranchID.Text
            .Info.DocumentDate = Me.cldDocumentDate.DateTime
            .ActionBarGet()
        End With
    End Sub


    ''' <summary>
    ''' Gets the next number from AD_clsTransAuto using the transaction, date, iData, branch and
    ''' vendor, with no bank account. ListWrite then pushes the new text into the bound row.
    ''' </summary>
    Private Sub SetAutoID()
        Dim Obj As New AD_clsTransAuto


        With Obj
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            ' CByte throws on empty, non-numeric or over-255 text, which is why both callers pass
            ' BefSave validation of cmbiData first.
            .iData = CByte(Me.cmbiData.Text)
            .BranchID = Me.cmbBranchID.Text
            .ObjectID = Me.cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
        End With

        txtDocumentID.Text = Obj.NextID
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Two-stage validation. Step 1 checks only the date, branch and iData that numbering needs,
    ''' and is used before auto-numbering, Excel import and the first detail row. Step 0 then goes
    ''' on to commit edits and check memo, details, numbering and duplicates.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()

        ' Control values go into the row before the checks, and iSave tells List which mode it is
        ' saving in.
        List.ListWrite()
        List.iSave = iStatus

        ' Or rather than OrElse runs all three validators, so every failing control is flagged at
        ' once.
        If JS_ErrorValidate(cldDocumentDate) Or
           JS_ErrorValidate(cmbBranchID) Or
           JS_ErrorValidate(cmbiData) Then Return False
        If _Step = 1 Then Return True

        ' Moving focus away from the grid lets an open cell editor commit. EndCurrentEdit then
        ' finishes pending edits on both tables so the checks below see them.
        txtMemo2.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        Me.BindingContext(List.DetailData).EndCurrentEdit()


        If JS_ErrorValidate(txtMemo1) Then Return False

        ' Counts as empty when the grid has no rows or only the single blank entry row that
        ' DetailAddRow keeps at the end.
        If dgvDetail.RowCount <= 0 OrElse (List.DetailData.Rows.Count = 1 AndAlso List.DetailData.Rows(0).Item("AssetID").Equals("")) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Clears earlier grid error marks before IsCheckDetail sets fresh column errors.
        dgvDetail.ErrorReset()
        If Not IsCheckDetail() Then Return False


        ' New documents with auto-numbering get their number only after all other checks pass.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID()
        End If

        If JS_ErrorValidate(txtDocumentID) Then Return False
        ' Runs after numbering, so generated numbers are also checked for duplicates.
        If List.ListExists() Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Uses a separate stored layout (MenuID &amp; "D"). Sorting is off because DetailAddRow and
    ''' IsCheckDetail treat the last row as the blank entry row, and a sort could move it.
    ''' </summary>
    Private Sub GridDetail()
        Me.dgcDetail.Dock = DockStyle.Fill
        Dim Obj As New JS_GridLayout
        With Obj
            .GridID = MenuAllow.MenuID & "D"
            .GridView = Me.dgvDetail
            .GridLayout()
        End With

        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With

        'Tai San
        Dim ComboOffFa = TryCast(dgvDetail.Columns("OffFaAcctID").ColumnEdit, JS_ComboX)
        Dim List_OffFa = New CL.CL_cmbAccountList
        With List_OffFa
            .ComboX = ComboOffFa
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)) AND (AccountID NOT LIKE '21%') AND (AccountID NOT LIKE '214%'))"
            .DataLoad()
        End With

        'HM
        Dim ComboOffDep = TryCast(dgvDetail.Columns("OffDepAcctID").ColumnEdit, JS_ComboX)
        Dim List_OffDep = New CL.CL_cmbAccountList
        With List_OffDep
            .ComboX = ComboOffDep
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount IN (7,9)) AND (AccountID NOT LIKE '21%') AND (AccountID NOT LIKE '214%'))"
            .DataLoad()
        End With

        Dim ComboAsset = TryCast(dgvDetail.Columns("AssetID").ColumnEdit, JS_ComboX)
        Dim List_Asset = New FA_cmbAssetList
        With List_Asset
            .ComboX = ComboAsset
            ' Offers only assets whose F.BranchID3 is not empty.
            .Where = " WHERE (F.BranchID3<>'')"
            .DataLoad()
        End With

        'Project
        Dim ComboProj = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
        Dim List_Proj = New CL.CL_cmbProjectList
        With List_Proj
            .ComboX = ComboProj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Job
        Dim ComboJob = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_ComboX)
        Dim List_Job = New CL.CL_cmbJobList
        With List_Job
            .ComboX = ComboJob
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Cost
        Dim ComboCost = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_ComboX)
        Dim List_Cost = New CL.CL_cmbCostList
        With List_Cost
            .ComboX = ComboCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Loads the current header's detail rows and rebinds the grid. It does nothing until IsShowed
    ''' is set, so binding events during form load run no detail query.
    ''' </summary>
    Private Sub DetailLoad()
        If Not Me.IsShowed Then Return
        List.DetailLoad()

        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' Keeps one blank entry row at the end in modes 2 and 3. It appends a row only when the grid
    ''' is empty, or when focus is on the last row and that row already has an AssetID.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Return
        If List.DetailData Is Nothing Then Return

        ' AcceptChanges commits the table's pending row states before totals are recomputed.
        List.DetailData.AcceptChanges()
        dgvDetail.UpdateTotalSummary()

        Dim Row As DataRow
        If dgvDetail.RowCount > 0 Then
            ' With 3 rows, focus on row 1 returns here; focus on row 2 with an AssetID adds a
            ' fourth row.
            If dgvDetail.FocusedRowHandle < dgvDetail.RowCount - 1 Then
                Return
            Else
                Row = dgvDetail.GetFocusedDataRow
                If Row("AssetID").Equals("") Then Return
            End If
        End If

        Dim NewRow As DataRow
        NewRow = List.DetailNew()
        With NewRow
        End With
    End Sub

    ''' <summary>
    ''' Clears and re-sets column errors on every detail row. Both offset accounts are required on
    ''' each checked row, and project, job and cost are required when either offset account asks for
    ''' them. Columns holding an error are made visible, and the result is False if the table has
    ''' any error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Flag As Boolean = True
        Dim Obj As DataTable
        Dim i As Integer
        List.DetailData.AcceptChanges()
        Obj = List.DetailData

        For i = 0 To Obj.Rows.Count - 1
            Obj.Rows(i).ClearErrors()

            ' The blank entry row is exempt only when it is last: with 3 rows, an empty AssetID on
            ' row 2 is skipped, but on row 1 it is flagged.
            If (Obj.Rows(i)("AssetID").Equals("")) AndAlso (i = Obj.Rows.Count - 1) Then Continue For

            If Obj.Rows(i)("AssetID").Equals("") Then
                Obj.Rows(i).SetColumnError("AssetID", "Ô (Cell) này bắt buộc nhập.")
            End If

            If Obj.Rows(i)("OffFaAcctID").Equals("") Then
                Obj.Rows(i).SetColumnError("OffFaAcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("OffFaAcctID").Visible = True
            End If

            If Obj.Rows(i)("OffDepAcctID").Equals("") Then
                Obj.Rows(i).SetColumnError("OffDepAcctID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("OffDepAcctID").Visible = True
            End If

            'VSD theo TK No (Proj/Job/Cost)
            If (CBool(Obj.Rows(i)("IsProj1") > 0) OrElse CBool(Obj.Rows(i)("IsProj2") > 0)) AndAlso
                JS_IsNull(Obj.Rows(i)("ProjID"), "").Equals("") Then
                Obj.Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("ProjID").Visible = True
            End If

            If (CBool(Obj.Rows(i)("IsJob1") > 0) OrElse CBool(Obj.Rows(i)("IsJob2") > 0)) AndAlso
                JS_IsNull(Obj.Rows(i)("JobID"), "").Equals("") Then
                Obj.Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("JobID").Visible = True
            End If

            If (CBool(Obj.Rows(i)("IsCost1") > 0) OrElse CBool(Obj.Rows(i)("IsCost2") > 0)) AndAlso
                JS_IsNull(Obj.Rows(i)("CostID"), "").Equals("") Then
                Obj.Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns("CostID").Visible = True
            End If

            ' RowError marks the whole row as well as its cells.
            If Obj.Rows(i).HasErrors Then Obj.Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        If Obj.HasErrors Then Flag = False
        Return Flag
    End Function

    ''' <summary>
    ''' Works only in modes 2 and 3. For the asset and the two offset-account columns, it looks up
    ''' the chosen key in that column's combo data and copies the dependent fields into the row.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Return

        Dim Row As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Dim Combo As JS_ComboX

        Select Case e.Column.Name
            Case "AssetID", "OffFaAcctID", "OffDepAcctID"
                Combo = TryCast(Me.dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If Combo Is Nothing Then Return

                Dim Value As String
                Dim Obj As Object
                Value = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                Obj = Combo.GetDataSourceRowByKeyValue(Value)
                ' A typed value not found in the combo leaves the row unchanged.
                If Obj Is Nothing Then Return

                Select Case e.Column.Name
                    Case "AssetID"
                        With Row
                            ' Obj is late-bound, so each Item lookup resolves at run time on the
                            ' combo's row object.
                            .Item("CardID") = Obj.Item("CardID")
                            .Item("AssetName") = Obj.Item("AssetName1")
                            .Item("DepDate") = Obj.Item("DepDate")
                            .Item("FaAcctID") = Obj.Item("FaAcctID")
                            .Item("DepAcctID") = Obj.Item("DepAcctID")
                        End With
                        ' Choosing an asset appends the next blank entry row when this is the last
                        ' row.
                        DetailAddRow()

                    Case "OffFaAcctID"
                        With Row
                            ' Suffix 1 holds the asset-account offset's requirements and suffix 2
                            ' the depreciation offset's, and IsCheckDetail reads both.
                            .Item("IsJob1") = Obj.Item("IsJob")
                            .Item("IsCost1") = Obj.Item("IsCost")
                            .Item("IsProj1") = Obj.Item("IsProj")
                        End With

                    Case "OffDepAcctID"
                        With Row
                            .Item("IsJob2") = Obj.Item("IsJob")
                            .Item("IsCost2") = Obj.Item("IsCost")
                            .Item("IsProj2") = Obj.Item("IsProj")
                        End With

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' The copied row gets a blank RowID, as the Copy menu does for every detail row.
    ''' </summary>
    Private Sub dgvDetail_RowCopied(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.RowCopied
        Dim Row As DataRow = TryCast(sender, DataRow)
        Row("RowID") = ""
    End Sub

    ''' <summary>
    ''' Ignored while dgvDetail.MouseMoving is set. Otherwise moving focus may append a blank row.
    ''' </summary>
    Private Sub dgvDetail_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        If dgvDetail.MouseMoving Then Return
        DetailAddRow()
    End Sub

    ''' <summary>
    ''' In an empty grid during add or edit, a click checks the step-1 header fields and then
    ''' creates the first row.
    ''' </summary>
    Private Sub dgvDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Return
        If dgvDetail.RowCount > 0 Then Return

        If Not BefSave(1) Then Return
        DetailAddRow()
    End Sub

    ''' <summary>
    ''' Every activation checks for a pending drill-down request.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of tabList and, for each, the pages of tabCommon and tabDetail. Counting
    ''' down leaves index 0 selected on each, and the flyout is shown and hidden once.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer
        For i = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i

            Dim j As Integer
            For j = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next

            Dim k As Integer
            For k = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next

        Next

        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    ''' <summary>
    ''' Trans must load first, because FindBarLoad reads Trans.iLoad and the later handlers read
    ''' IsAuto and IsApp. DataBind runs last, after the combos hold their data.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        EntryBarLoad()
        GridList()
        GridDetail()

        ComboLoad()
        FindBarLoad()
        DataBind()

        ' Adds a Copy item under Add, and MenuClick recognizes it by the Tag "Copy".
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' Zero width keeps the row ID bound but out of sight; its TextChanged drives the detail
        ' reload on each record change.
        Me.txtMRowID.Width = 0

    End Sub

    ''' <summary>
    ''' Acts only in browse modes on the document page. It enables renumbering for saved documents
    ''' when the branch allows editing, then reloads details.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not (Me.tabList.SelectedTabPage Is pageDoc) Then Return

        btnAutoID.Enabled = (iStatus = 1) AndAlso CBool(cmbBranchID.GetColumnValue("IsEdit"))
        DetailLoad()
    End Sub

    ''' <summary>
    ''' On the document page, details load here because txtMRowID_TextChanged skips while the list
    ''' page is showing.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Dim Name As String = tabList.SelectedTabPage.Name

        Select Case Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return

                DetailLoad()
        End Select
    End Sub

    ''' <summary>
    ''' Sets mode 0 when the list is empty and 1 otherwise.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        Me.tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Each of these handlers copies the selected combo's description column into its matching name
    ''' box.
    ''' </summary>
    Private Sub cmbObjectID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' In mode 1 it opens AP_frmReID to renumber the saved document and writes back EntryID2 on OK.
    ''' In other modes it validates step 1 and generates the next auto number.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim Obj As New AP_frmReID
            With Obj
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = Me.txtMRowID.Text
                .EntryID1 = Me.txtDocumentID.Text
                .MaxLen = Me.txtDocumentID.Properties.MaxLength
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Return
            SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' Only in mode 1. Tag "Task" opens the task panel for the current document; any other tag
    ''' toggles the entry flyout and loads EntryBar for this menu, branch and row.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Return

        Select Case e.Button.Properties.Tag
            Case "Task"

                Dim Obj As New AP_clsTasks
                With Obj
                    .MenuID = MenuAllow.MenuID
                    .MRowID = Me.txtMRowID.Text
                    .EntryID = Me.txtDocumentID.Text
                End With
                AP_ShowTaskPanel(Obj)

            Case Else
                If FlyoutPanel.IsPopupOpen = True Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = Me.txtMRowID.Text
                        .DataLoad()
                    End With

                End If
        End Select
    End Sub


    ''' <summary>
    ''' Turns off the list filter, sets mode 2, appends a header row and loads its details before
    ''' refreshing the action bar.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2

        List.ListAdd()
        DetailLoad()
        SetActionBar()

    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Tag "Deny" means the action bar refused the delete.
        If sender.Tag.Equals("Deny") Then Return

        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Keeps the same index where possible: deleting index 1 of 5 lands on the next row,
            ' and deleting index 4 of 5 moves to the new last row, index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            ' With rows left, the position change updates txtMRowID, and on the document page its
            ' handler reloads details.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Return
        iStatus = 3

        DetailLoad()
        With List.ListPosition()
            ' Without approval in the transaction, the current row's iApp is set to 3 when editing
            ' starts.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim Where As String = ""
        ' With at most one selected row, or from the document page, printing targets the current
        ' document; otherwise an empty Where is passed along with dgvList.
        If (dgvList.GetSelectedRows().Count <= 1) OrElse (Me.tabList.SelectedTabPage.Name.Equals(pageDoc.Name)) Then
            Where = Me.txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, Where)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Stops at the first failure and leaves the mode at 2 or 3 so the user can correct and retry.
    ''' Dev saves first, and its session ID is handed to List so the detail and header saves share
    ''' it.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Return

        With Dev
            .SessionID = JS_NewID()
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iSave = iStatus
            If Not .DataSave() Then Return
        End With


        With List
            .SessionID = Dev.SessionID
            If Not .DetailSave Then Return
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If

        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The count still includes the new row: 3 rows gives mode 1, and a lone new row
                ' gives mode 0.
                iStatus = IIf(List.ListCount > 1, 1, 0)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()

            Case 3
                iStatus = 1
                ' RejectChanges restores the edited row's original values before ListEdit runs.
                List.ListData.RejectChanges()
                List.ListEdit()

        End Select

        ' Assigning an unchanged Position does not move the record, so details are reloaded
        ' directly in that case.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If

    End Sub

    ''' <summary>
    ''' Resets the screen on every mode change. It clears errors, hides both flyouts, and makes the
    ''' detail grid read-only in modes 0 and 1.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        FlyoutPanel.HidePopup()

        Me.dgcList.Enabled = CanClose
        Me.JS_FindBar1.Enabled = CanClose

        Me.btnAutoID.Enabled = False
        ' Only this handler touches cmbiData's Enabled, so without IsDual the combo stays
        ' disabled.
        If Not SetupAP.IsDual Then cmbiData.Enabled = False

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                Me.btnAutoID.Enabled = CBool(cmbBranchID.GetColumnValue("IsEdit"))
            Case 2
                Me.tabList.SelectedTabPage = Me.pageDoc
                Me.btnAutoID.Enabled = True
                ' With auto-numbering the document number is locked, and focus starts on the date
                ' instead.
                Me.txtDocumentID.Enabled = Not List.Trans.IsAuto

                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3
                Me.tabList.SelectedTabPage = Me.pageDoc
                Me.txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Copy works only from mode 1. ListCopy builds the new header, and every detail row gets a
    ''' blank RowID, committed with EndEdit.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                If iStatus <> 1 Then Return

                Me.tabList.SelectedTabPage = pageDoc
                iStatus = 2

                List.ListCopy()

                Dim i As Integer
                For i = 0 To List.DetailData.Rows.Count - 1
                    List.DetailData.Rows(i)("RowID") = ""
                    List.DetailData.Rows(i).EndEdit()
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Created in code rather than by the designer; EntryBarLoad places EntryBar inside
    ''' FlyoutPanel.
    ''' </summary>
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP_EntryBar

    ''' <summary>
    ''' Hooks EntryBar's events and anchors the flyout to the right of tabList. It closes on an
    ''' outside click but not when the owner hides.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Size = New Size(250, 459)
            .TabIndex = 0
        End With

        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged

        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Right
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = Me.tabList
            .ParentForm = Me
            .Size = New Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' Between ButtonBefClick and ButtonAftClick, outside clicks do not close the flyout.
    ''' </summary>
    Private Sub ButtonBefClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub

    Private Sub ButtonAftClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Copies EntryBar's closed and approval codes into the bound combos, and EndEdit writes them
    ''' into the current row.
    ''' </summary>
    Private Sub EntryStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.cmbiClosed.Text = EntryBar.iClosed
        Me.cmbiApp.Text = EntryBar.iApp

        List.ListBind.EndEdit()
    End Sub

    ''' <summary>
    ''' Toggles the tools flyout; the Excel button is enabled only in modes 2 and 3.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick

        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen = True Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            Me.btnExcel.Enabled = (iStatus > 1)
        End If
    End Sub

    ''' <summary>
    ''' Checks the step-1 header fields, then offers an import keyed on the template name
    ''' MenuID.xlsx.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Return

        flpTools.Options.CloseOnOuterClick = False
        Dim Obj As New AP_ImportExcel
        With Obj
            .Excel = String.Concat(MenuAllow.MenuID, ".xlsx")
        End With

        If Obj.ShowDialog() = DialogResult.OK Then

            ' Execution falls through to L0 on success as well, so the wait form is closed on both
            ' paths and a message appears only when an error was raised.
            On Error GoTo L0
            JS_WaitFormShow()
            dgcDetail.DataSource = List.DetailData
            flpTools.HidePopup()

L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        Obj.Dispose()
        ' Outside clicks close the tools flyout again once the dialog is finished.
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
