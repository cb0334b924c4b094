' Sets up and drives the detail and VAT grids of a request document form, seeds and balances
' detail rows against the header amounts, and handles the form's control events. Me_Load
' configures the combos and grids before DataBind. Tab changes and txtMRowID changes then call
' DetailLoad, which binds the same List.DetailData table to both dgcDetail and dgcVat. iStatus
' gates editing: most handlers do nothing while it is 0 or 1, and dgvList_DataSourceChanged resets
' it to 1 or 0. Header amount changes go through Calc.OrglCalc so the base amount follows the
' original-currency amount and rate. Option Compare Text makes "=" string comparisons
' case-insensitive, but .Equals stays case-sensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Customization
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AP.Func
Imports Welvotro.CL

Partial Public Class CB_frmRequire
    Inherits JS_Form

#Region "Const_Var"
    ''' <summary>
    ''' Applies the saved "DPD" layout to dgvDetail, then looks up each lookup column by name and
    ''' fills its combo with unlocked records. Because the grid cannot add or delete rows itself,
    ''' new rows come only from DetailAddRow through List.DetailNew.
    ''' </summary>
    Private Sub GridDetail()
        Dim _o As New JS_GridLayout
        With _o
            .GridID = "DPD"
            .GridView = dgvDetail
            .GridLayout()
        End With
        _o = Nothing
        With dgvDetail
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        '----- VatID -----
        Dim _cmbVat = TryCast(dgvDetail.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim _VatList As New CL_cmbVatList
        With _VatList
            .ComboX = _cmbVat
            ' The filter opens two parentheses, and the closing one is appended below in both
            ' branches, so any extra clause must go between them. For example, menu "DP" without
            ' merged VAT gives " WHERE ((IsLocked=0) AND (IsAftVat=0) AND (IsOutput=0))".
            .Where = " WHERE ((IsLocked=0) AND (IsAftVat=0)"
            If SetupAP.IsMergeVat Then : .Where &= " AND (VatPer=0)" : End If
            ' .Equals is ordinal, so only an exact "DP" selects IsOutput=0; every other menu ID,
            ' including "dp", selects IsOutput=1.
            If MenuAllow.MenuID.Equals("DP") Then : .Where &= " AND (IsOutput=0))" : Else : .Where &= " AND (IsOutput=1))" : End If
            .DataLoad()
        End With
        _VatList = Nothing
        '----- AccountID -----
        Dim _cmbAccount = TryCast(dgvDetail.Columns("AccountID").ColumnEdit, JS_ComboX)
        Dim _AccountList As New CL_cmbAccountList
        With _AccountList
            .ComboX = _cmbAccount
            ' Only leaf accounts (IsParent=0) are offered, and iAccount types 0 and 5 are
            ' excluded.
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount NOT IN (0,5)))"
            .DataLoad()
        End With
        _AccountList = Nothing
        '----- DebtObjID -----
        Dim _cmbDebtObj = TryCast(dgvDetail.Columns("DebtObjID").ColumnEdit, JS_ComboX)
        Dim _ObjectList As New CL_cmbObjectList
        With _ObjectList
            .ComboX = _cmbDebtObj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        _ObjectList = Nothing
        '----- ProjID -----
        Dim _cmbProj = TryCast(dgvDetail.Columns("ProjID").ColumnEdit, JS_ComboX)
        Dim _ProjectList As New CL_cmbProjectList
        With _ProjectList
            .ComboX = _cmbProj
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        _ProjectList = Nothing
        '----- JobID -----
        Dim _cmbJob = TryCast(dgvDetail.Columns("JobID").ColumnEdit, JS_ComboX)
        Dim _JobList As New CL_cmbJobList
        With _JobList
            .ComboX = _cmbJob
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        _JobList = Nothing
        '----- CostID -----
        Dim _cmbCost = TryCast(dgvDetail.Columns("CostID").ColumnEdit, JS_ComboX)
        Dim _CostList As New CL_cmbCostList
        With _CostList
            .ComboX = _cmbCost
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        _CostList = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing until the form has been shown. IsLoading stays true while the table is reloaded
    ''' and rebound, so DetailCellFill ignores the changes raised meanwhile. Both grids share one
    ''' table, so edits on the VAT tab change the same rows.
    ''' </summary>
    Private Sub DetailLoad(_IsTemp As Boolean)
        If Not IsShowed Then Exit Sub
        List.IsLoading = True
        List.DetailLoad(_IsTemp)
        dgcDetail.DataSource = List.DetailData
        dgcVat.DataSource = List.DetailData
        List.IsLoading = False
    End Sub

    ''' <summary>
    ''' Only runs in edit mode (iStatus above 1), and copies currency and rate into Calc first so
    ''' CalcAmt1 uses them. An empty grid gets a first row holding the whole header base amount.
    ''' Otherwise a row is appended only when focus is on the last row and that row's BaseAmt is
    ''' non-zero, so a blank row is never followed by another.
    ''' </summary>
    Private Sub DetailAddRow()
        If iStatus <= 1 Then Exit Sub
        Calc.OrglID = cmbOrglID.Text
        Calc.OrglRate = nudOrglRate.Value
        If dgvDetail.RowCount <= 0 Then
            Dim _r = List.DetailNew
            With _r
                .Item("DebtObjID") = cmbObjectID.Text
                .Item("DebtObjName") = txtObjectName.Text
                .Item("OrglAmt1") = nudBaseAmt.Value
                .Item("BaseAmt1") = nudBaseAmt.Value
                If Not cmbObjectID.Text.Equals("") Then
                    .Item("InvName") = txtObjectName.Text
                    .Item("InvAddr") = cmbObjectID.GetColumnValue("Address1")
                    .Item("InvCode") = cmbObjectID.GetColumnValue("TaxCode")
                    .Item("InvSeri") = cmbObjectID.GetColumnValue("InvSeri")
                End If
                .Item("InvRemark") = txtMemo1.Text
                .Item("InvMode") = "CK/TM"
                ' Derives the row's other amount columns from BaseAmt1 using the rate set above.
                Calc.CalcAmt1(_r, "BaseAmt1")
            End With
        Else
            ' Committing the table before UpdateTotalSummary makes the footer totals reflect the
            ' latest cell edits.
            List.DetailData.AcceptChanges()
            dgvDetail.UpdateTotalSummary()
            Dim _f As Integer = dgvDetail.FocusedRowHandle
            ' With 3 rows, a focused handle of 1 returns here; a handle of 2 (the last row)
            ' continues.
            If _f < dgvDetail.RowCount - 1 Then Exit Sub
            Dim _a1 As Decimal = dgvDetail.GetRowCellValue(_f, "BaseAmt")
            If _a1 = 0 Then Exit Sub
            Dim _r = List.DetailNew
            With _r
                .Item("DebtObjID") = cmbObjectID.Text
                .Item("DebtObjName") = txtObjectName.Text
                If Not cmbObjectID.Text.Equals("") Then
                    .Item("InvName") = txtObjectName.Text
                    .Item("InvAddr") = cmbObjectID.GetColumnValue("Address1")
                    .Item("InvCode") = cmbObjectID.GetColumnValue("TaxCode")
                    .Item("InvSeri") = cmbObjectID.GetColumnValue("InvSeri")
                End If
                .Item("InvRemark") = txtMemo1.Text
                .Item("InvMode") = "CK/TM"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the unallocated remainder into the focused row when its BaseAmt is zero. For example,
    ''' header base 1000 with other rows totalling 600 gives BaseAmt1 = 1000 - 600 = 400. The total
    ''' already includes the focused row's zero. It skips work outside edit mode, when the header
    ''' amount is zero, or while details are loading.
    ''' </summary>
    Private Sub DetailCellFill()
        If iStatus <= 1 Then Exit Sub
        If nudBaseAmt.Value = 0 Then Exit Sub
        If List.IsLoading Then Exit Sub
        ' Called first so an empty grid gets its seeded row before the focused row is read.
        DetailAddRow()
        Dim _r = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If _r Is Nothing Then Exit Sub
        Dim _s2 As Decimal = _r.Item("BaseAmt")
        If _s2 = 0 Then
            dgvDetail.UpdateTotalSummary()
            _s2 = dgvDetail.Columns("BaseAmt").SummaryItem.SummaryValue
            _r.Item("BaseAmt1") = nudBaseAmt.Value - _s2
            Calc.CalcAmt1(_r, "BaseAmt1")
        End If
    End Sub

    ''' <summary>
    ''' Clears old errors, then marks both amount columns of every row whose BaseAmt is zero. The
    ''' last row may be zero because it is the trailing blank row that DetailAddRow leaves. Returns
    ''' False if any error remains in the table.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim _b As Boolean = True
        dgvDetail.ErrorReset()
        List.DetailData.AcceptChanges()
        With List.DetailData
            For i = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If i = .Rows.Count - 1 Then
                    If .Rows(i).Item("BaseAmt") = 0 Then Continue For
                End If
                If .Rows(i).Item("BaseAmt") = 0 Then
                    .Rows(i).SetColumnError("BaseAmt1", "Anh/Chị chưa nhập số tiền.")
                    .Rows(i).SetColumnError("BaseAmt2", "Anh/Chị chưa nhập số tiền.")
                End If
                ' The row-level error lets the grid flag the whole row, not only its cells.
                If .Rows(i).HasErrors Then : .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi" : End If
            Next
            If .HasErrors Then : _b = False : End If
        End With
        Return _b
    End Function

    ''' <summary>
    ''' Compares the grid footer totals of OrglAmt and BaseAmt with the header fields. Both checks
    ''' always run. If both fail, the message bar ends with the base-amount message, because JS_Msg
    ''' is reassigned. The totals are read as they stand, without being refreshed here.
    ''' </summary>
    Private Function IsBalance() As Boolean
        Dim _return As Boolean = True
        Dim _a1 As Decimal = dgvDetail.Columns("OrglAmt").SummaryItem.SummaryValue
        Dim _a2 As Decimal = dgvDetail.Columns("BaseAmt").SummaryItem.SummaryValue
        If _a1 <> nudOrglAmt.Value Then
            With JS_Msg
                .Msg1 = "Tổng tiền Nguyên tệ của Phiếu phải bằng (=) cột Tổng cộng (NT)."
                .Msg2 = "The currency amount must be equals Total of currentcy column"
            End With
            JS_ActionBar1.Msg = JS_Msg
            _return = False
        End If

        If _a2 <> nudBaseAmt.Value Then
            With JS_Msg
                .Msg1 = "Tổng tiền hạch toán của Phiếu phải bằng (=) cột Tổng cộng (HT)."
                .Msg2 = "The base amount must be equals Total of base column"
            End With
            JS_ActionBar1.Msg = JS_Msg
            _return = False
        End If
        Return _return
    End Function

    ''' <summary>
    ''' Gives dgvVat the "DPV" layout and the same locked-row options as the detail grid. The
    ''' InvSeri column gets an upper-casing editor, so typed invoice series are entered in capitals.
    ''' </summary>
    Private Sub GridVat()
        dgcVat.Dock = DockStyle.Fill
        '---- dgvVat -----
        Dim _o As New JS_GridLayout
        With _o
            .GridID = "DPV"
            .GridView = dgvVat
            .GridLayout()
        End With
        _o = Nothing
        With dgvVat
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
        Dim reItemTextEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        reItemTextEdit1.CharacterCasing = CharacterCasing.Upper
        dgvVat.Columns("InvSeri").ColumnEdit = reItemTextEdit1

    End Sub
#End Region


#Region "FORM EVENTS"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every tab page from last to first, so each page is visited once and the first page
    ''' ends up selected. The flyout is shown and hidden once in the same way.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With tabList
            For i As Integer = .TabPages.Count - 1 To 0 Step -1
                .SelectedTabPageIndex = i
            Next
        End With
        With tabDetail
            For i As Integer = .TabPages.Count - 1 To 0 Step -1
                .SelectedTabPageIndex = i
            Next
        End With
        FlyoutPanel.ShowPopup() : FlyoutPanel.HidePopup()
    End Sub

    ''' <summary>
    ''' F8 moves into the detail grid and seeds a first row if the grid is empty. DetailAddRow
    ''' itself does nothing outside edit mode.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            If dgvDetail.RowCount <= 0 Then
                DetailAddRow()
            End If
            dgvDetail.IsEnterFocus = True
            dgcDetail.SetFocus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Transaction info must be fetched before it is handed to List, and the grids must be
        ' configured before DataBind attaches data.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        EntryBarLoad()
        ' Under Option Compare Text this "=" ignores case, unlike the .Equals checks elsewhere.
        If MenuAllow.MenuID = "DR" Then
            Me.Text = "Yêu cầu thu tiền"
            grbList.Text = "YÊU CẦU THU TIỀN"
        End If
        ComboLoad()
        GridList()
        GridDetail()
        GridVat()
        FindBarLoad()
        DataBind()
        '----------------------------
        nudOrglAmt.FormatString = JS_FormatStr("O")
        nudBaseAmt.FormatString = JS_FormatStr("B")
        nudOrglAmt.MinValue = 0
        ' Zero width hides the row ID box, while its TextChanged event still drives detail
        ' loading.
        txtMRowID.Width = 0
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép/Copy (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub


    ''' <summary>
    ''' The name display updates in every mode, but the list values change only in edit mode. The
    ''' type name is also copied into Memo1.
    ''' </summary>
    Private Sub cmbPRTypeID_TextChanged(sender As Object, e As EventArgs) Handles cmbPRTypeID.TextChanged
        txtPRTypeName.Text = cmbPRTypeID.GetColumnValue("PRTypeName1")
        If iStatus <= 1 Then Return
        List.ListSet("PRTypeID", cmbPRTypeID.GetColumnValue("PRTypeID"))
        List.ListSet("Memo1", txtPRTypeName.Text)
        List.ListRead()
    End Sub

    ''' <summary>
    ''' In edit mode the request date follows every change of the document date.
    ''' </summary>
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Exit Sub
        cldRequireDate.DateTime = cldDocumentDate.DateTime
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate is locked for VND. For any other currency it is editable only while CanClose is
        ' False. IIf evaluates both branches.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub
        ' Loads the currency's fixed rate only while editing, so browsing records keeps their
        ' stored rate.
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate")
    End Sub

    ''' <summary>
    ''' In edit mode, choosing an object copies its ID, its name as Payer, and its default currency
    ''' into the list.
    ''' </summary>
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
        If iStatus <= 1 Then Exit Sub
        List.ListSet("ObjectID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("Payer", cmbObjectID.GetColumnValue("ObjectName1"))
        List.ListSet("OrglID", cmbObjectID.GetColumnValue("OrglID"))
        List.ListRead()
    End Sub

    ''' <summary>
    ''' Calc(1) recomputes BaseAmt from the current currency, rate and amounts, and only BaseAmt is
    ''' written back. The original amount stays as entered.
    ''' </summary>
    Private Sub nudOrglRate_ValueChanged(sender As Object, e As EventArgs) Handles nudOrglRate.ValueChanged
        If iStatus <= 1 Then Exit Sub
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
    End Sub

    ''' <summary>
    ''' Tab or Enter jumps to detail column 1 only when the base amount field is disabled. Otherwise
    ''' normal tab order leads to that field.
    ''' </summary>
    Private Sub nudOrglAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles nudOrglAmt.KeyDown
        If nudBaseAmt.Enabled Then Return
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select
    End Sub
    Private Sub nudBaseAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles nudBaseAmt.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                dgvDetail.IsEnterFocus = True
                dgvDetail.SetFocusCol = 1
                dgcDetail.SetFocus()
        End Select
    End Sub
    ''' <summary>
    ''' Same recalculation as the rate handler, so changing either the original amount or the rate
    ''' keeps the base amount in step.
    ''' </summary>
    Private Sub nudOrglAmt_ValueChanged(sender As Object, e As EventArgs) Handles nudOrglAmt.ValueChanged
        If iStatus <= 1 Then Exit Sub
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
    End Sub

    ''' <summary>
    ''' Reloads details on record change only while not editing and while the document page is open.
    ''' The renumber button is enabled only for a saved record (iStatus 1).
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        btnAutoID.Enabled = (iStatus = 1)
        DetailLoad(False)
    End Sub
    ''' <summary>
    ''' On the list page the filter applies only when not editing. Opening the document page turns
    ''' the filter off and reloads details unless an edit is in progress.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad(False)
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when the list has rows and 0 otherwise, which discards any edit state whenever
        ' the list is rebound.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

#End Region

#Region "dgcList"

    Private Sub dgcList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' Switching pages raises SelectedPageChanged, which loads the chosen record's details.
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Colours each DocumentID cell from the row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "DocumentID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
#End Region

#Region "EVENT JS_FindBar1"
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region


#Region "EVENT TextButton AutoID - btnChanged"
    ''' <summary>
    ''' For a saved record (iStatus 1) it opens the renumber dialog, limited to the ID field's
    ''' maximum length, and writes the new ID only on OK. In edit mode it assigns an automatic ID,
    ''' but only after BefSave(1) passes.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim _dlg As New AP_frmReID
            With _dlg
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If _dlg.ShowDialog() = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
            Exit Sub
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub
#End Region

#Region "EVENT TextButton ObjBank - btn"

    Private Sub btnObjBank_Click(sender As Object, e As EventArgs) Handles btnObjBank.Click
        ' Proceeds only when a bank row is picked and BankSave succeeds, so the shown bank fields
        ' never differ from what was saved.
        Dim _d = AP_ObjBank(cmbObjectID.Text, txtObjectName.Text, True)
        If _d Is Nothing Then Return
        With List
            If Not .BankSave(_d.Item("MRowID")) Then Return
            txtBankNo.Text = _d.Item("BankNo")
            txtBankName.Text = _d.Item("BankName")
        End With
    End Sub

#End Region

#Region "EVENT TextButton ObjBank - btn"

    ''' <summary>
    ''' Copies the footer totals into the header, and for VND the original amount is set equal to
    ''' the base total. Setting nudOrglAmt can recompute the base amount in edit mode, so the base
    ''' total is assigned afterwards to win.
    ''' </summary>
    Private Sub btnSum_Click(sender As Object, e As EventArgs) Handles btnSum.Click
        Dim _basAmt As Decimal = dgvDetail.Columns("BaseAmt").SummaryItem.SummaryValue
        Dim _orgAmt As Decimal = dgvDetail.Columns("OrglAmt").SummaryItem.SummaryValue
        If cmbOrglID.Text.Equals("VND") Then : _orgAmt = _basAmt : End If
        nudOrglAmt.Value = _orgAmt
        nudBaseAmt.Value = _basAmt
    End Sub

    ''' <summary>
    ''' Recomputes the base amount on demand with the same Calc(1) call the value-changed handlers
    ''' use.
    ''' </summary>
    Private Sub btnBase_Click(sender As Object, e As EventArgs) Handles btnBase.Click
        With Calc.OrglCalc
            .OrglID = cmbOrglID.Text
            .OrglRate = nudOrglRate.Value
            .OrglAmt = nudOrglAmt.Value
            .BaseAmt = nudBaseAmt.Value
            .Calc(1)
            nudBaseAmt.Value = .BaseAmt
        End With
    End Sub

#End Region

#Region "CustomButtonClick"
    ''' <summary>
    ''' Works only for a saved record (iStatus 1). The "Task" tag opens the task panel for this
    ''' document. Any other tag toggles the flyout, and opening it reloads the entry bar.
    ''' Multi-close is allowed only when the list page is active.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Return
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim _o As New AP_clsTasks
                With _o
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With
                AP_ShowTaskPanel(_o)
            Case Else
                If FlyoutPanel.IsPopupOpen Then
                    FlyoutPanel.HidePopup()
                Else
                    FlyoutPanel.ShowPopup()
                    With EntryBar
                        .MenuID = MenuAllow.MenuID
                        .BranchID = cmbBranchID.Text
                        .MRowID = txtMRowID.Text
                        .IsMultiClose = tabList.SelectedTabPage.Name.Equals(pageList.Name)
                        .DataLoad()
                    End With
                End If
        End Select
    End Sub
#End Region

End Class
