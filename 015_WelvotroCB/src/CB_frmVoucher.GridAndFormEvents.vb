' Event handlers for the voucher form's detail grid, VAT grid and header controls. When a detail
' cell changes, the handler looks up the chosen key in the column's JS_ComboX and copies dependent
' fields into the row. It keeps Debit and Credit exclusive and recomputes amounts through the
' shared Calc object, using its IsCalculating flag to block re-entry. After most edits it calls
' DetailAddRow. Grid buttons open dialogs that fill debt references, bank numbers, remarks or
' invoice parties. Handlers that change data return early while iStatus is 1 or less, and Option
' Compare Text makes the Select Case column-name matches case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.SVR
Imports Welvotro.AP
Partial Public Class CB_frmVoucher
    Inherits JS_Form

    ''' <summary>
    ''' Lookup columns copy their fields only when the column editor is a JS_ComboX and the new key
    ''' is found in its data source. Otherwise the row is left as it is. Amount columns are routed
    ''' to Calc.CalcAmt, with the changed column's name passed in.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "AccountID", "DebtObjID", "JobID", "CostID", "VatID", "CFID"
                Dim cCombo = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If cCombo Is Nothing Then Exit Sub
                Dim dKey As String = dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
                Dim drCombo = cCombo.GetDataSourceRowByKeyValue(dKey)
                If drCombo Is Nothing Then Exit Sub
                Select Case e.Column.Name
                    Case "AccountID"
                        With dRow
                            ' A debt reference is tied to one account, so choosing a new account
                            ' clears DebtID and RefID before the account's currency and type are
                            ' copied.
                            .Item("DebtID") = ""
                            .Item("RefID") = ""
                            .Item("OrglID") = drCombo.Item("OrglID")
                            ' The header rate applies only when the account's currency matches the
                            ' header currency; any other currency gets 1. For example, with header
                            ' currency USD at rate 24000, a USD account gets 24000 and a VND
                            ' account gets 1.
                            .Item("OrglRate") = IIf(drCombo.Item("OrglID").Equals(cmbOrglID.Text), nudOrglRate.Value, 1)
                            .Item("iAccount") = drCombo.Item("iAccount")
                        End With
                        DetailAddRow()
                    Case "DebtObjID"
                        With dRow
                            .Item("DebtObjName") = drCombo.Item("ObjectName1")
                            ' Changing the debt object also invalidates any earlier debt
                            ' reference, and it copies the object's name, address, tax code and
                            ' invoice series as the invoice party.
                            .Item("DebtID") = ""
                            .Item("RefID") = ""
                            .Item("InvName") = drCombo.Item("ObjectName1")
                            .Item("InvAddr") = drCombo.Item("Address1")
                            .Item("InvCode") = drCombo.Item("TaxCode")
                            .Item("InvSeri") = drCombo.Item("InvSeri")
                        End With
                    Case "JobID"
                        With dRow
                            .Item("JobName1") = drCombo.Item("JobName1")
                        End With
                    Case "CostID"
                        With dRow
                            .Item("CostName1") = drCombo.Item("CostName1")
                        End With
                    Case "VatID"
                        With dRow
                            .Item("VatAcctID") = drCombo.Item("VatAcctID")
                        End With
                        With Calc
                            ' The flag is set around CalcAmt. If CalcAmt writes cells that raise
                            ' this event again, the nested call returns without recalculating.
                            If .IsCalculating Then Exit Sub
                            .IsCalculating = True
                            .CalcAmt(dRow, e.Column.Name)
                            .IsCalculating = False
                        End With
                End Select
            Case "Debit"
                Dim iDebit As Decimal = dgvDetail.GetRowCellValue(e.RowHandle, "Debit")
                ' SetRowCellValue raises this event for Credit. That nested call sees Credit as 0,
                ' so it does not clear Debit. For example, entering Debit 500 on a row holding
                ' Credit 200 leaves Debit 500 and Credit 0.
                If iDebit <> 0 Then dgvDetail.SetRowCellValue(e.RowHandle, "Credit", 0)
                With Calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcAmt(dRow, e.Column.Name)
                    .IsCalculating = False
                End With
                DetailAddRow()
            Case "Credit"
                Dim iCredit As Decimal = dgvDetail.GetRowCellValue(e.RowHandle, "Credit")
                If iCredit <> 0 Then dgvDetail.SetRowCellValue(e.RowHandle, "Debit", 0)
                With Calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcAmt(dRow, e.Column.Name)
                    .IsCalculating = False
                End With
                DetailAddRow()
            ' These amount columns need no side effects and only trigger a recalculation.
            Case "OrglRate", "OrglAmt", "BaseAmtVat"
                With Calc
                    If .IsCalculating Then Exit Sub
                    .IsCalculating = True
                    .CalcAmt(dRow, e.Column.Name)
                    .IsCalculating = False
                End With
        End Select
    End Sub
    Private Sub dgvDetail_RowCopied(sender As Object, e As EventArgs) Handles dgvDetail.RowCopied
        ' The copied row arrives as sender. Its RowID, InvRank and iLocked are reset so the copy
        ' does not reuse the source row's identity or lock state.
        Dim dSource = TryCast(sender, DataRow)
        With dSource
            .Item("RowID") = ""
            .Item("InvRank") = 0
            .Item("iLocked") = 0
            .EndEdit()
        End With
    End Sub
    Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        ' AutoCellFill is skipped while the grid reports that the mouse is moving.
        If dgvDetail.MouseMoving Then Exit Sub
        AutoCellFill()
    End Sub
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Exit Sub
        Call DetailAddRow()
    End Sub
    Private Sub dgcDetail_SetAddRow() Handles dgcDetail.SetAddRow
        Call DetailAddRow()
    End Sub
    ''' <summary>
    ''' The focused column decides which dialog the button opens. Every branch returns early when no
    ''' data row is focused.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        Dim dRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If dRow Is Nothing Then Exit Sub
        Select Case dgvDetail.FocusedColumn.Name
            Case "RefID"
                Dim iAccount As Byte = dRow.Item("iAccount")
                ' Only rows whose account type iAccount is 2 or 3 open a debt dialog. Both the
                ' debt object and the account must also be filled in.
                If Not New Integer() {2, 3}.Contains(iAccount) Then Exit Sub
                Dim sDebtObjID As String = dRow.Item("DebtObjID")
                Dim sDebtObjName As String = dRow.Item("DebtObjName")
                Dim sAccountID As String = dRow.Item("AccountID")
                If sDebtObjID.Equals("") Then Exit Sub
                If sAccountID.Equals("") Then Exit Sub
                ' The button tagged "Plus" creates a new debt with AP_frmDebtAdd. Any other button
                ' picks an existing open balance in AP_frmDebtBal.
                If e.Button.Tag.Equals("Plus") Then
                    Dim F = New AP_frmDebtAdd With {
                        .MenuAllow = MenuAllow.Clone,
                        .BranchID = cmbBranchID.Text,
                        .iData = cmbiData.Text,
                        .DebtObjID = sDebtObjID,
                        .DebtAcctID = sAccountID,
                        .InvRemark = txtMemo1.Text,
                        .InvDate = cldDocumentDate.DateTime
                    }
                    If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                        dRow.Item("DebtID") = F.DebtID
                        dRow.Item("RefID") = F.RefID
                        dRow.Item("OrglID") = F.OrglID
                        dRow.Item("OrglRate") = F.OrglRate
                        dRow.Item("InvNo") = F.InvNo
                        dRow.Item("InvDate") = F.InvDate
                        dRow.Item("InvRemark") = F.InvRemark
                    End If
                Else
                    Dim F = New AP_frmDebtBal With {
                        .MenuAllow = MenuAllow.Clone,
                        .TransID = MenuAllow.MenuID,
                        .BranchID = cmbBranchID.Text,
                        .iData = cmbiData.Text,
                        .DebtObjID = sDebtObjID,
                        .DebtObjName = sDebtObjName,
                        .DebtAcctID = sAccountID,
                        .RefDate = cldDocumentDate.DateTime,
                        .Memo1 = txtMemo1.Text,
                        .IsBal = True
                    }
                    If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim dSourceRow = F.SelectedRow
                        ' If the dialog returns OK with no selected row, the method exits before
                        ' EndEdit and DetailAddRow.
                        If dSourceRow Is Nothing Then Exit Sub
                        dRow.Item("DebtID") = dSourceRow.Item("DebtID")
                        dRow.Item("RefID") = dSourceRow.Item("RefID")
                        dRow.Item("OrglID") = dSourceRow.Item("OrglID")
                        dRow.Item("OrglRate") = dSourceRow.Item("OrglRate")
                        dRow.Item("InvNo") = dSourceRow.Item("InvNo")
                        dRow.Item("InvDate") = dSourceRow.Item("InvDate")
                        dRow.Item("InvRemark") = dSourceRow.Item("InvRemark")
                        ' The sign of the base balance decides which side gets the amount. A
                        ' positive balance goes to Credit. A negative balance goes to Debit with
                        ' its sign flipped, for example BaseBal -1000000 and OrglBal -40 give
                        ' Debit 1000000 and OrglAmt 40. A zero balance leaves the amounts
                        ' unchanged.
                        If dSourceRow.Item("BaseBal") > 0 Then
                            dRow.Item("Debit") = 0
                            dRow.Item("Credit") = dSourceRow.Item("BaseBal")
                            dRow.Item("OrglAmt") = dSourceRow.Item("OrglBal")
                        ElseIf dSourceRow.Item("BaseBal") < 0 Then
                            dRow.Item("Debit") = -1 * dSourceRow.Item("BaseBal")
                            dRow.Item("Credit") = 0
                            dRow.Item("OrglAmt") = -1 * dSourceRow.Item("OrglBal")
                        End If
                    End If
                End If
                ' EndEdit commits the row. SetFocusedValue then puts RefID into the open editor,
                ' so the cell shows the new reference.
                dRow.EndEdit()
                dgvDetail.SetFocusedValue(dRow.Item("RefID"))
                Call DetailAddRow()
            Case "BankNo"
                Dim sDebtObjID As String = dRow.Item("DebtObjID")
                Dim sDebtObjName As String = dRow.Item("DebtObjName")
                If sDebtObjID.Equals("") Then Exit Sub
                ' AP_ObjBank returns the chosen bank row, or Nothing, in which case both bank
                ' fields stay unchanged.
                Dim dBankRow = Func.AP_ObjBank(sDebtObjID, sDebtObjName, True)
                If dBankRow IsNot Nothing Then
                    dRow.Item("BankRowID") = dBankRow.Item("MRowID")
                    dRow.Item("BankNo") = dBankRow.Item("BankNo")
                    dgvDetail.SetFocusedValue(dRow.Item("BankNo"))
                End If
            Case Else
                ' Any other button column opens a free-text remark editor on that column's value.
                ' On OK the text is written both to the focused editor and to the data row.
                Dim F = New AP_frmRemark With {
                    .Remark = dRow.Item(dgvDetail.FocusedColumn.Name)
                }
                If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvDetail.SetFocusedValue(F.Remark)
                    dRow.Item(dgvDetail.FocusedColumn.Name) = F.Remark
                End If
        End Select
    End Sub
    Private Sub dgvDetail_ShowingEditor(sender As Object, e As CancelEventArgs) Handles dgvDetail.ShowingEditor
        Dim dRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If dRow Is Nothing Then Exit Sub
        ' Editing is cancelled when the row's iLocked exceeds the grid's DeliLocked. For example,
        ' iLocked 2 against DeliLocked 1 blocks the editor, while equal values allow it.
        If dRow.Item("iLocked") > dgvDetail.DeliLocked Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' The saved "CPV" layout is applied first, and the behaviour options below then override it.
    ''' The VatAcctID combo lists only accounts that are unlocked, non-parent and of iAccount 4.
    ''' Invoice series text is forced to upper case.
    ''' </summary>
    Private Sub GridVat()
        With Me.dgcVat
            .Dock = DockStyle.Fill
        End With
        Dim F As New JS_GridLayout
        With F
            .GridID = "CPV"
            .GridView = dgvVat
            .GridLayout()
        End With
        With dgvVat
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = 0
        End With
        Dim VatAcctID = TryCast(dgvVat.Columns.Item("VatAcctID").ColumnEdit, JS_ComboX)
        Dim L As New CL_cmbAccountList
        With L
            .ComboX = VatAcctID
            .Where = " WHERE ((IsLocked=0) AND (IsParent=0) AND (iAccount=4))"
            .DataLoad()
        End With
        Dim repCharacterCase As New RepositoryItemTextEdit With {.CharacterCasing = CharacterCasing.Upper}
        dgvVat.Columns.Item("InvSeri").ColumnEdit = repCharacterCase
    End Sub

    ''' <summary>
    ''' Outside the edit states nothing is recomputed. Otherwise the after-VAT amount is kept equal
    ''' to the before-VAT amount plus the VAT amount, for example 1000000 + 100000 = 1100000.
    ''' </summary>
    Private Sub dgvVat_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvVat.CellValueChanged
        If iStatus <= 1 Then Exit Sub
        Dim dRow = dgvVat.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "BaseAmtBefVat", "BaseAmtVat"
                With dRow
                    .Item("BaseAmtAftVat") = .Item("BaseAmtBefVat") + .Item("BaseAmtVat")
                End With
        End Select
    End Sub
    Private Sub dgvVat_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvVat.ButtonEditClick
        Dim dRow = dgvVat.GetDataRow(dgvVat.FocusedRowHandle)
        If dRow Is Nothing Then Exit Sub
        ' The InvRemark button opens the remark editor. Any other button opens the "CLO" list
        ' picker in single-select mode.
        If dgvVat.FocusedColumn.Name.Equals("InvRemark") Then
            Dim F = New AP_frmRemark With {
                .Remark = dRow.Item(dgvVat.FocusedColumn.Name)}
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                dgvVat.SetFocusedValue(F.Remark)
                dRow.Item(dgvVat.FocusedColumn.Name) = F.Remark
            End If
        Else
            Dim P As New AP.CZ_clsPrintListed With {
                .SessionID = JS_NewID(),
                .MenuID = MenuAllow.MenuID,
                .IsMultiSelect = 0,
                .ListID = "CLO",
                .FilterID = "CLO",
                .Except = ""}
            Dim F As New AP_frmPrintListed With {.Listed = P}
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty EntryID, or an ID that cmbObjectID cannot resolve, leaves the invoice
                ' party fields unchanged.
                If Not F.EntryID.Equals("") Then
                    Dim c = cmbObjectID.ItemRow(F.EntryID)
                    If c IsNot Nothing Then
                        dRow.Item("InvName") = c.Item("ObjectName1")
                        dRow.Item("InvAddr") = c.Item("Address1")
                        dRow.Item("InvCode") = c.Item("TaxCode")
                        dRow.Item("InvSeri") = c.Item("InvSeri")
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Thrilldown runs on every activation, not only the first.
        Call Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab page is selected once, from the last to the first, so the form ends on page 0
        ' with every page shown once. The flyout panel is likewise shown once and hidden again.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next
        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 sends focus into the detail grid at column index 1 by way of the grid's own focus
        ' properties.
        If e.KeyCode = Keys.F8 Then
            dgvDetail.IsEnterFocus = True
            dgvDetail.SetFocusCol = 1
            dgcDetail.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Transaction info is loaded first and shared with List. Labels, entry bar, combos and the
    ''' three grids are then built before DataBind attaches the data.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        Call LabelLang()
        Call EntryBarLoad()
        Call ComboLoad()
        Call GridList()
        Call GridDetail()
        Call GridVat()
        Call FindBarLoad()
        Call DataBind()
        nudOrglAmt.FormatString = JS_FormatStr("O")
        nudBaseAmt.FormatString = JS_FormatStr("B")
        ' Negative original amounts cannot be entered in the header.
        nudOrglAmt.MinValue = 0
        ' Setting the width to 0 hides these ID boxes while keeping them on the form.
        txtMRowID.Width = 0
        txtSysID.Width = 0
        ' The object bank group is shown only when the menu ID is "BP".
        grbObjBank.Visible = (Me.MenuAllow.MenuID.Equals("BP"))
        Me.JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    ''' <summary>
    ''' Choosing a cash account copies its bank account number and currency, then takes the
    ''' currency's FixedRate as the header rate. Setting cmbOrglID.Text also fires
    ''' cmbOrglID_TextChanged, which applies the same enabling rule.
    ''' </summary>
    Private Sub cmbCashAcctID_TextChanged(sender As Object, e As EventArgs) Handles cmbCashAcctID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbBankAcnoID.Text = cmbCashAcctID.GetColumnValue("BankAcnoID")
        cmbOrglID.Text = cmbCashAcctID.GetColumnValue("OrglID")
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate")
        ' A VND currency always disables the rate and base amount. Other currencies enable them
        ' only while CanClose is False.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        nudBaseAmt.Enabled = nudOrglRate.Enabled
    End Sub
    Private Sub cmbPRTypeID_TextChanged(sender As Object, e As EventArgs) Handles cmbPRTypeID.TextChanged
        ' The name label is refreshed in every state, but values are pushed into List only when
        ' iStatus is above 1.
        txtPRTypeName.Text = cmbPRTypeID.GetColumnValue("PRTypeName1")
        If iStatus <= 1 Then Exit Sub
        List.ListSet("PRTypeID", cmbPRTypeID.GetColumnValue("PRTypeID"))
        List.ListSet("Memo1", txtPRTypeName.Text)
    End Sub
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' This is the same enabling rule as in the cash account handler, applied again when the
        ' currency is changed directly.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        nudBaseAmt.Enabled = nudOrglRate.Enabled
    End Sub
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        ' The object name is shown in every state. In edit states the object's ID and name are
        ' also stored in List as ObjectID and Payer.
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
        If iStatus <= 1 Then Exit Sub
        List.ListSet("ObjectID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("Payer", cmbObjectID.GetColumnValue("ObjectName1"))
    End Sub
End Class
