' Runs the quality-check document screen. The list tab shows check documents found through the
' find bar, and the document tab edits the current one: header controls bound to List.ListBind, a
' defect grid (List.DetailData) and an item-quantity grid (List.ItemData). iStatus sets the mode.
' The code sets it to 0 when there are no rows, 1 when viewing, 2 when adding or copying, and 3
' when editing, and most handlers check it first. Saving runs BefSave validation, then saves the
' detail rows, the item rows and the header, in that order. Item rows can be pulled from a source
' document whose type is chosen in cmbTransRS.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP
Public Class QC_frmCheck
    Inherits JS_Form
#Region "Varibles"
    ''' <summary>
    ''' Holds the header list, the detail and item tables and the binding source. Every grid and
    ''' bound control on the form reads from it.
    ''' </summary>
    Private Property List As New QC_clsCheck
    ''' <summary>
    ''' Recalculates the other quantities of an item row when one of them is edited;
    ''' dgvItem_CellValueChanged checks its IsCalculating flag before starting a calculation.
    ''' </summary>
    Private Property QtyCalc As New QC_Calc
#End Region
#Region "Find Bar"
    ''' <summary>
    ''' The list grid's layout is keyed on the menu ID. Checkbox row selection lets several
    ''' documents be ticked, and ClickPrint reads those ticks through GetSelectedRows.
    ''' </summary>
    Private Sub GridList()
        Dim GridLO As New JS_GridLayout
        With GridLO
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    ''' <summary>
    ''' The default filter depends on Trans.iLoad: 1 shows documents dated today, 2 shows the
    ''' current period, and any other value shows documents whose iClosed is 0.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim Where As New JS_Find
        Select Case List.Trans.iLoad
            Case 1
                With Where
                    .DataField = "CheckDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case 2
                With Where
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
            Case Else
                With Where
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select
        With JS_FindBar1
            .IsCustomImp = True
            .FindDefaultAdd(Where)
            ' For users who are not admins, rows with A.iSPC greater than 1 that were created by
            ' another login are always excluded. Quotes in the login ID are doubled so the ID
            ' cannot end the SQL string literal early.
            If Not JS_Common.JS_IsAdmin Then
                .Except = " (NOT ((A.iSPC>1) AND (Q.CreatorID<>'" & Replace(JS_Common.JS_LoginID, "'", "''") & "')))"
            End If
            ' FindLoad is called only after the default condition and the exception clause are
            ' set, so the search issued by Find uses both.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's WHERE text and binds the grid and the action bar to the
    ''' same binding source, so moving in either one moves the other. Setting the grid's source also
    ''' raises dgvList_DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Runs on every activation to open a document passed in through MenuAllow.EntryID. It does
    ''' nothing while adding or editing (iStatus above 1), so unsaved work is not replaced. The
    ''' default filter is cleared and replaced by a CheckID match before the search.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim Where As New JS_Find
        With Where
            .DataField = "CheckID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(Where)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' Clearing EntryID stops later activations from running the same search again.
        MenuAllow.EntryID = ""
    End Sub
#End Region
#Region "Customer Control"

    ''' <summary>
    ''' Fills the header lookups, and every list leaves out locked rows. The staff combo is also
    ''' limited to employees, and the branch combo is tied to the menu's permissions.
    ''' </summary>
    Private Sub ComboLoad()
        Dim cmbBranchList As New CL.AD_cmbBranchList
        With cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbSystemList As New CL.AP_cmbSystemList
        With cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        Dim cmbSystemList1 As New CL.AP_cmbSystemList
        With cmbSystemList1
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
        Dim cmbObjectList As New CL.CL_cmbObjectList
        With cmbObjectList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbObjectList1 As New CL.CL_cmbObjectList
        With cmbObjectList1
            .Combo = cmbStaffID
            .Where = " WHERE (IsLocked=0) AND (IsEmployee=1)"
            .DataLoad()
        End With
        Dim cmbStandard As New QC_cmbStandard
        With cmbStandard
            .Combo = cmbStandardID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbQCMode As New QC_cmbQCMode
        With cmbQCMode
            .Combo = cmbQCmodeID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbTransList As New CL.AD_cmbTransList
        With cmbTransList
            .Combo = cmbTransRS
            ' These nine source-transaction codes match the nine cases handled by
            ' txtEntryID_ButtonClick. A code added here needs a matching picker case there, or its
            ' button click loads nothing.
            .Where = " WHERE (TransID IN ('SO','PO','MO','OO','PI','MF','OF','SI','IA'))"
            .DataLoad()
        End With
    End Sub

#End Region
#Region "Data Bind"
    ''' <summary>
    ''' Binds each header control to a column of the current list row, with formatting on. txtMRowID
    ''' is bound first, and txtMRowID_TextChanged depends on that order.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtCheckID.DataBindings.Add(New Binding("Text", List.ListBind, "CheckID", True))
        cldCheckDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "CheckDate", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbTransRS.DataBindings.Add(New Binding("Text", List.ListBind, "TransRS", True))
        cmbStandardID.DataBindings.Add(New Binding("Text", List.ListBind, "StandardID", True))
        cmbQCmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "QCmodeID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so the loads during Me_Load run no detail
    ''' queries. After that it refills the defect and item tables for the current row and rebinds
    ''' both grids.
    ''' </summary>
    Private Sub DetailLoad()
        If Not IsShowed Then Exit Sub
        List.DetailLoad()
        List.ItemLoad()
        dgcDetail.DataSource = List.DetailData
        dgcItem.DataSource = List.ItemData
    End Sub
#End Region
#Region "Begin Status"
    ''' <summary>
    ''' Runs before delete, edit and save. It switches to the document page and gives the action bar
    ''' the mode, the menu and the row key, branch and date, all taken from the bound controls.
    ''' ActionBarGet therefore works on the document the user is looking at.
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
            .Info.DocumentDate = cldCheckDate.DateTime
            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' Gets the next document number for this menu, check date and branch, and puts it in
    ''' txtCheckID. ListWrite then copies the control values, including the new number, into the
    ''' current list row.
    ''' </summary>
    Private Sub SetAutoID()
        Dim AutoID As New AP.AD_clsTransAuto
        With AutoID
            .TransID = MenuAllow.MenuID
            .EntryDate = cldCheckDate.DateTime
            .iData = 1
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = ""
            .GetNextID()
        End With
        txtCheckID.Text = AutoID.NextID
        List.ListWrite()
    End Sub
#End Region
#Region "Befor Save"
    ''' <summary>
    ''' Validates in steps and returns False at the first failure. _Step 1 checks only the branch
    ''' and the source type; btnAutoID and txtEntryID_ButtonClick use it before they depend on those
    ''' fields. Any other value, 0 in ClickSave, runs the full sequence: header fields, at least one
    ''' item, row checks, List.IsAlone and List.IsBalance, auto-numbering, then a non-empty, unique
    ''' CheckID.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or evaluates both calls, unlike OrElse, so both fields get their error marks in one
        ' pass.
        If JS_ErrorValidate(cmbBranchID) Or JS_ErrorValidate(cmbTransRS) Then Return False

        If _Step = 1 Then Return True

        ' Moving focus off the grids makes any open cell editor post its value, and EndCurrentEdit
        ' then commits the pending edits of the header and item rows before they are checked.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.ItemData).EndCurrentEdit()

        If JS_ErrorValidate(txtMemo1) _
        Or JS_ErrorValidate(cmbObjectID) _
        Or JS_ErrorValidate(cmbQCmodeID) _
        Or JS_ErrorValidate(cmbStandardID) _
        Or JS_ErrorValidate(cmbStaffID) Then Return False

        ' A document with no item rows is rejected. The message is shown through the action bar in
        ' both languages.
        If Not (dgvItem.RowCount > 0) Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        ' Error marks from an earlier attempt are cleared so only the current problems show.
        dgvDetail.ErrorReset()
        dgvItem.ErrorReset()
        If Not IsCheckDetail() Then Return False
        If Not IsCheckItem() Then Return False
        If List.IsAlone Then Return False
        If Not List.IsBalance Then Return False
        ' A number is generated only for a new document, and only when the transaction numbers
        ' documents automatically. Edited documents keep their number.
        If List.Trans.IsAuto Then
            If iStatus = 2 Then SetAutoID()
        End If
        If JS_ErrorValidate(txtCheckID) Then Return False

        ' A duplicate number is flagged on txtCheckID itself, with the icon on the left of the
        ' box.
        If List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtCheckID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtCheckID, "Số chứng từ bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Grid Detail"
    ''' <summary>
    ''' Uses its own layout key (menu ID plus "D"), separate from the list and item grids. Rows are
    ''' edited in place and can be added and deleted, and sorting is off so rows keep their entry
    ''' order.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim GridLO As New JS_GridLayout
        With GridLO
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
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

        ' The MachineID and ErrorID column editors are filled from unlocked machines and unlocked
        ' error codes, so only those can be picked in the defect rows.
        Dim cmbMachine As JS_ComboX = TryCast(dgvDetail.Columns("MachineID").ColumnEdit, JS_ComboX)
        Dim Mach As New CL.EM_cmbMachine
        With Mach
            .ComboX = cmbMachine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim cmbError As JS_ComboX = TryCast(dgvDetail.Columns("ErrorID").ColumnEdit, JS_ComboX)
        Dim Err As New QC_cmbErrorList
        With Err
            .ComboX = cmbError
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Every defect row needs an ErrorID and an iErrorCK above 0. For example, a row with ErrorID
    ''' "" and iErrorCK 0 gets two column errors and a row error, and the function returns False.
    ''' Columns with an error are made visible even if hidden in the layout, so the mark can be
    ''' seen. An empty table passes.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim Pass As Boolean = True
        Dim RowDetail As DataRow
        List.DetailData.AcceptChanges()
        For Each RowDetail In List.DetailData.Rows
            RowDetail.ClearErrors()
            ' An empty string or a DBNull cell is flagged here.
            If IsDBNull(RowDetail.Item("ErrorID")) OrElse RowDetail.Item("ErrorID").Equals("") Then
                RowDetail.SetColumnError("ErrorID", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns.Item("ErrorID").Visible = True
            End If
            If IsDBNull(RowDetail.Item("iErrorCK")) OrElse RowDetail.Item("iErrorCK") <= 0 Then
                RowDetail.SetColumnError("iErrorCK", "Ô (Cell) này bắt buộc nhập.")
                dgvDetail.Columns.Item("iErrorCK").Visible = True
            End If

            If RowDetail.HasErrors Then RowDetail.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        If List.DetailData.HasErrors Then Pass = False
        If Not Pass Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Only reacts while adding or editing. When a row's ErrorID changes, the code's row is found
    ''' in the combo's data source and its ErrorName1 is copied into the defect row. An unknown
    ''' code, or an editor that is not a JS_ComboX, leaves the name unchanged.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim RowDetail As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "ErrorID"
                Dim cmb As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If cmb Is Nothing Then Exit Sub
                Dim CodeID As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim row As Object = (cmb.GetDataSourceRowByKeyValue(CodeID))
                If row Is Nothing Then Exit Sub
                With RowDetail
                    .Item("ErrorName1") = row.Item("ErrorName1")
                End With
        End Select
    End Sub
#End Region
#Region "Grid Item"

    ''' <summary>
    ''' Same editing setup as the defect grid, with layout key menu ID plus "I". It has no combo
    ''' editors.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim GridLO As New JS_GridLayout
        With GridLO
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvItem
            .GridLayout()
        End With
        With dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    ''' <summary>
    ''' Checks the quantity rules of each item row. QtyUM1RS and QtyUM1CK must be above 0, CK may
    ''' not exceed RS, ER and OK may not exceed CK, and PS and DM may not exceed RS. Example: RS
    ''' 100, CK 20, ER 5, OK 15, PS 95 passes, while CK 120 is flagged. ER plus OK is not compared
    ''' with CK here.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim Pass As Boolean = True
        Dim RowItem As DataRow
        List.ItemData.AcceptChanges()
        For Each RowItem In List.ItemData.Rows
            RowItem.ClearErrors()
            ' A cleared quantity cell counts as 0, as the saved line takes it.
            JS_FixNull(RowItem)
            If RowItem.Item("QtyUM1RS") <= 0 Then
                RowItem.SetColumnError("QtyUM1RS", "Ô (cell) này bắt buộc nhập.")
                dgvItem.Columns.Item("QtyUM1RS").Visible = True
            End If
            If RowItem.Item("QtyUM1CK") <= 0 Then
                RowItem.SetColumnError("QtyUM1CK", "Ô (cell) này bắt buộc nhập.")
                dgvItem.Columns.Item("QtyUM1CK").Visible = True
            End If

            ' Only one message is kept per column, so if a CK check below fails after the earlier
            ' CK check, its message replaces the earlier one.
            If RowItem.Item("QtyUM1CK") > RowItem.Item("QtyUM1RS") Then
                RowItem.SetColumnError("QtyUM1CK", "Số lượng mẫu kiểm <= Số lượng hàng.")
                dgvItem.Columns.Item("QtyUM1CK").Visible = True
            End If

            If RowItem.Item("QtyUM1ER") > RowItem.Item("QtyUM1CK") Then
                RowItem.SetColumnError("QtyUM1ER", "Số lượng mẫu bị lỗi <= Số lượng mẫu kiểm.")
                dgvItem.Columns.Item("QtyUM1ER").Visible = True
            End If

            If RowItem.Item("QtyUM1OK") > RowItem.Item("QtyUM1CK") Then
                RowItem.SetColumnError("QtyUM1OK", "Số lượng mẫu đạt <= Số lượng mẫu kiểm.")
                dgvItem.Columns.Item("QtyUM1OK").Visible = True
            End If

            If RowItem.Item("QtyUM1PS") > RowItem.Item("QtyUM1RS") Then
                RowItem.SetColumnError("QtyUM1PS", "Số lượng hàng đạt <= Số lượng hàng kiểm.")
                dgvItem.Columns.Item("QtyUM1PS").Visible = True
            End If

            If RowItem.Item("QtyUM1DM") > RowItem.Item("QtyUM1RS") Then
                RowItem.SetColumnError("QtyUM1DM", "Số lượng tính công nợ <= Số lượng hàng kiểm.")
                dgvItem.Columns.Item("QtyUM1DM").Visible = True
            End If


            If RowItem.HasErrors Then RowItem.RowError = "Dòng này có Ô (Cell) bị báo lỗi"

        Next
        If List.ItemData.HasErrors Then Pass = False
        If Not Pass Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Only reacts while adding or editing, and only for the five quantity columns. QtyUM1DM is not
    ''' among them, so editing it starts no recalculation. CalcQty gets the row and the name of the
    ''' edited column, which tells it which value the user changed.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim RowItem As DataRow = dgvItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "QtyUM1RS", "QtyUM1CK", "QtyUM1ER", "QtyUM1OK", "QtyUM1PS"
                With QtyCalc
                    If .IsCalculating Then Exit Sub
                    ' A cleared quantity cell counts as 0 in the calculation.
                    JS_FixNull(RowItem)
                    .CalcQty(RowItem, e.Column.Name)
                End With
        End Select
    End Sub
#End Region
#Region "Control Event"
    ''' <summary>
    ''' The list grid filter stays active on the list page only while viewing. On the document page
    ''' it is turned off so the current row cannot be filtered out. Details reload on entering the
    ''' page only when viewing, so rows being entered are not replaced.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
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
    ''' Recomputed whenever the list is rebound: 1 if any document was found, otherwise 0.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub dgvList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' Shows the name of the chosen approval code next to the combo.
    ''' </summary>
    Private Sub cmbiApp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Shows the name of the chosen closed-state code next to the combo.
    ''' </summary>
    Private Sub cmbiClosed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    ''' <summary>
    ''' Changing the source type while adding or editing empties both the defect and item tables, so
    ''' rows taken from one type of source are not kept under another.
    ''' </summary>
    Private Sub cmbTransRS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransRS.TextChanged
        If iStatus <= 1 Then Exit Sub
        List.DetailData.Rows.Clear()
        List.ItemData.Rows.Clear()
    End Sub
    ''' <summary>
    ''' When viewing, it opens the renumber dialog with the current number and the field's maximum
    ''' length, and an accepted new number goes into txtCheckID. When adding or editing, it checks
    ''' the branch and source type first, then generates the next number.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim ReID As New AP.AP_frmReID
            With ReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtCheckID.Text
                .MaxLen = txtCheckID.Properties.MaxLength
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then txtCheckID.Text = .EntryID2
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub
#End Region
#Region "Form Event"
    ''' <summary>
    ''' Activation is where a document requested from elsewhere through MenuAllow.EntryID gets
    ''' opened.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub
    ''' <summary>
    ''' Selects every page of the three tab controls from last to first, so each ends on its first
    ''' page. The flyout is then shown and hidden once.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        For i As Integer = (tabList.TabPages.Count) - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub
    ''' <summary>
    ''' The order matters. The transaction settings are read first because FindBarLoad uses
    ''' List.Trans.iLoad. The grids and combos are set up before DataBind binds the combos' text.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        EntryBarLoad()
        GridList()
        GridDetail()
        GridItem()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Width 0 hides the row-key box, but it stays bound, so its TextChanged still reports row
        ' changes.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Serves as the row-changed signal. It acts only when viewing on the document page. It enables
    ''' renumbering when the current row's branch row exists and allows editing (IsEdit), then
    ''' reloads that row's details.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        btnAutoID.Enabled = (iStatus = 1) AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        DetailLoad()
    End Sub
#End Region
#Region "Bar Event"
    ''' <summary>
    ''' The list filter is turned off so the new row cannot be hidden, and the mode is set to adding
    ''' before ListAdd creates the row. DetailLoad then loads the tables for the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' A "Deny" tag means the action bar refused the delete. After a successful delete, the row is
    ''' removed from the binding at its old position and accepted, so no pending deletion stays in
    ''' the table. The position stays at the same index if one exists, otherwise it moves to the
    ''' last row. Example: deleting index 4 of 5 leaves 4 rows, so it moves to index 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With rows left, the position change reloads details through txtMRowID_TextChanged.
            ' With none left, DetailLoad is called here.
            If iStatus = 0 Then DetailLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Puts the form in edit mode and loads the row's details. If the transaction does not use
    ''' approval (IsApp is False), the row's iApp is set to 3 at the start of every edit.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        DetailLoad()
        With List.ListPosition()
            If Not List.Trans.IsApp Then
                .Item("iApp") = 3
            End If
        End With
    End Sub
    ''' <summary>
    ''' With at most one row ticked, or when on the document page, the current document's MRowID is
    ''' passed. Otherwise MRowID stays empty and only the grid is passed to ListPrt. The session ID
    ''' it returns is set on List before ListPrint.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickPrint
        Dim MRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            MRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, MRowID)
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    ''' <summary>
    ''' Runs full validation, then gives the save a new session ID. Detail rows, item rows and the
    ''' header are saved in that order, and a failure stops the later steps. Only a saved header
    ''' returns the form to viewing and reloads its details.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If Not .DetailSave() Then Exit Sub
            If Not .ItemSave Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the unsaved row at the action bar's position. The count still
    ''' includes that row, so more than 1 means saved rows remain: with 3 saved plus 1 new, the
    ''' count is 4 and the mode becomes 1. Undoing an edit rejects the header changes and calls
    ''' ListEdit again.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                If List.ListCount() > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' Returns to the row that was current before the action. If the position is already there,
        ' no row change will reload details, so DetailLoad is called here.
        If Not (List.ListBind.Position = JS_ActionBar1.PositionOld) Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            DetailLoad()
        End If
    End Sub
    ''' <summary>
    ''' Resets the screen whenever the mode changes. Errors are cleared, popups are closed and the
    ''' renumber button is off until a case below turns it on. The list and find bar follow
    ''' CanClose. The defect and item grids are editable only when adding or editing, and their
    ''' filters and sorting are cleared.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        btnAutoID.Enabled = False
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose


        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItem
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1
                ' When viewing, renumbering follows the branch's IsEdit flag. When adding, the
                ' number box is editable only if numbers are not generated automatically. When
                ' editing, the number is locked.
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                txtCheckID.Enabled = (Not List.Trans.IsAuto)
                If txtCheckID.Enabled Then
                    txtCheckID.Focus()
                Else
                    cldCheckDate.Focus()
                End If
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtCheckID.Enabled = False
                cldCheckDate.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' The added "Copy" menu item and the N shortcut in ControlShortcut both go through Copy.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    ''' <summary>
    ''' Copies only when adding is allowed and the form is viewing a saved document. The mode is set
    ''' to adding before ListCopy makes the new row.
    ''' </summary>
    Private Sub Copy()
        If Not JS_ActionBar1.AddEnable Then Exit Sub
        If Not (iStatus = 1) Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region
#Region "Toolbar"
    ''' <summary>
    ''' Toolbar buttons work only when viewing. "Task" opens the task panel for the current
    ''' document. Any other button toggles the entry-bar flyout, which is reloaded for the current
    ''' menu, branch and row each time it opens.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim Task As New AP.AP_clsTasks
                With Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtCheckID.Text
                End With
                AP.Func.AP_ShowTaskPanel(Task)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The flyout and entry bar are created in code and set up by EntryBarLoad during Me_Load.
    ''' </summary>
    Private Property FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private Property EntryBar As New AP_EntryBar
    ''' <summary>
    ''' Puts the entry bar inside a flyout anchored to tabList and connects its events. The Bef and
    ''' Aft handlers turn outer-click closing off and back on around an entry-bar button action, so
    ''' the flyout stays open while that action runs.
    ''' </summary>
    Private Sub EntryBarLoad()
        With EntryBar
            .Name = "EntryBar"
            .Dock = System.Windows.Forms.DockStyle.Fill
            .Location = New System.Drawing.Point(0, 0)
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 0
        End With

        AddHandler EntryBar.ButtonBefClick, AddressOf ButtonBefClick
        AddHandler EntryBar.ButtonAftClick, AddressOf ButtonAftClick
        AddHandler EntryBar.EntryStatusChanged, AddressOf EntryStatusChanged
        With FlyoutPanel
            .Controls.Add(EntryBar)
            .Location = New System.Drawing.Point(164, 0)
            .Name = "FlyoutPanel1"
            .Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
            .Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
            .Options.CloseOnHidingOwner = False
            .Options.CloseOnOuterClick = True
            .OwnerControl = tabList
            .ParentForm = Me
            .Size = New System.Drawing.Size(250, 459)
            .TabIndex = 1
        End With
    End Sub

    Private Sub ButtonBefClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = False
    End Sub
    Private Sub ButtonAftClick(ByVal sender As Object, ByVal e As System.EventArgs)
        FlyoutPanel.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Copies the entry bar's new closed and approval states into the bound combos. EndEdit then
    ''' commits them to the current list row.
    ''' </summary>
    Private Sub EntryStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cmbiClosed.Text = EntryBar.iClosed
        cmbiApp.Text = EntryBar.iApp
        List.ListBind.EndEdit()
    End Sub

#End Region
#Region "Detail Tool"
    ''' <summary>
    ''' "Tool" toggles the source-document tools popup, whose fields are enabled only while adding
    ''' or editing. "Detail" switches to the defect page, has List.DetailGet rebuild the defect
    ''' table and rebinds the grid.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    txtEntryID.Enabled = (iStatus > 1)
                    btnEntryID.Enabled = (iStatus > 1)
                End If
            Case "Detail"
                tabDetail.SelectedTabPage = pageDetail
                List.DetailGet()
                dgcDetail.DataSource = List.DetailData

        End Select
    End Sub
    ''' <summary>
    ''' Opens a picker dialog that matches the source type, after checking the branch and source
    ''' type. Each picker gets the object and the check date, and the MO/OO/MF/OF pickers also get
    ''' the type code. On OK the entry ID and session ID are taken, and iLoad becomes 2 to append or
    ''' 1 to replace. Cancel leaves iLoad at 0 and nothing is loaded. For example, an "MF" pick with
    ''' IsAppend True calls Entry_Load(True).
    ''' </summary>
    Private Sub txtEntryID_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtEntryID.ButtonClick
        If Not BefSave(1) Then Exit Sub
        Dim iLoad As Byte = 0
        ' Outer-click closing is off while the dialog is open, so clicking in the dialog does not
        ' close the tools popup.
        flpTools.Options.CloseOnOuterClick = False

        Select Case cmbTransRS.Text
            Case "MO", "OO"
                Dim Check As New QC_frmCheckGMO
                With Check
                    .TransID1 = cmbTransRS.Text
                    .ObjectID = cmbObjectID.Text
                    .MODate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With
            Case "MF", "OF"
                Dim Check As New QC_frmCheckGMF
                With Check
                    .TransID1 = cmbTransRS.Text
                    .ObjectID = cmbObjectID.Text
                    .MFDate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With
            Case "SO"
                Dim Check As New QC_frmCheckGSO
                With Check
                    .ObjectID = cmbObjectID.Text
                    .SODate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With
            Case "SI"
                Dim Check As New QC_frmCheckGSI
                With Check
                    .ObjectID = cmbObjectID.Text
                    .SIDate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With
            Case "PO"
                Dim Check As New QC_frmCheckGPO
                With Check
                    .ObjectID = cmbObjectID.Text
                    .PODate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With

            Case "PI"
                Dim Check As New QC_frmCheckGPI
                With Check
                    .ObjectID = cmbObjectID.Text
                    .PIDate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With

            Case "IA"
                Dim Check As New QC_frmCheckGIA
                With Check
                    .ObjectID = cmbObjectID.Text
                    .IADate = cldCheckDate.DateTime
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtEntryID.Text = .MenuAllow.EntryID
                        List.SessionID = .SessionID
                        iLoad = IIf(.IsAppend, 2, 1)
                    End If
                End With

        End Select
        If iLoad = 1 Then
            Entry_Load(False)
        ElseIf iLoad = 2 Then
            Entry_Load(True)
        End If

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Loads straight from a typed entry ID, which is also used as the session ID, and always
    ''' replaces the current items.
    ''' </summary>
    Private Sub btnEntryID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntryID.Click
        If JS_ErrorValidate(txtEntryID) Or JS_ErrorValidate(cmbTransRS) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtEntryID.Text
        Entry_Load(False)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' The wait form covers the load. Both grids are rebound after their tables are refilled, and
    ''' the tools popup is closed once the load is done.
    ''' </summary>
    Private Sub Entry_Load(ByVal IsAppend As Boolean)
        JS_WaitFormShow()
        ' Items are taken from the chosen source, added to the current ones when appending. On a
        ' replace the defect rows are cleared because they were entered against the previous items.
        List.ListGet(txtEntryID.Text)
        List.ItemGet(IsAppend)
        If Not IsAppend Then List.DetailData.Rows.Clear()
        dgcItem.DataSource = List.ItemData
        dgcDetail.DataSource = List.DetailData
        flpTools.HidePopup()
        JS_WaitFormClose()
    End Sub
#End Region
End Class
