' Maintains debt records through a searchable list. A find bar builds a filter, and DataFind loads
' the rows into List, whose ListBind is shared by the grid, the action bar and every detail
' editor, so moving in the grid moves all bound fields. The form-level iStatus drives behaviour:
' it is 0 or 1 after a load, depending on whether rows exist, 2 after Add or Copy, and 3 after
' Edit. The cascading change handlers return early while it is 1 or lower. The action bar's
' before-hooks refuse an action by tagging the sender "Deny", and in modal use a row choice stores
' its RefID in MenuAllow.EntryID and closes with OK.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Public Class DM_frmDebtList
    ''' <summary>
    ''' Owns the loaded rows; its ListBind is the one binding source that the grid, action bar and
    ''' editors all follow.
    ''' </summary>
    Private Property List As New DM_clsDebtList
    ''' <summary>
    ''' DebtObjID, DebtAcctID and Memo1 are the values a new record starts with; in modal use the
    ''' first two also become the default find filter.
    ''' </summary>
    Property DebtObjID As String
    Property DebtAcctID As String
    Property Memo1 As String

    ''' <summary>
    ''' Applies the grid layout stored under the current menu ID.
    ''' </summary>
    Private Sub IniGrid()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    ''' <summary>
    ''' Reloads the rows for the given where clause and points the grid and action bar at the fresh
    ''' ListBind, then collapses the find panel to its auto-hide tab.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        DockPanel1.Visibility() = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Every binding has formatting enabled. This must run only once: binding the same control
    ''' property a second time makes WinForms throw.
    ''' </summary>
    Private Sub DataBind()
        txtDebtID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtID", True))
        txtRefID.DataBindings.Add(New Binding("Text", List.ListBind, "RefID", True))
        cldRefDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "RefDate", True))
        cldDebtDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        cmbDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        slkDealObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DealObjID", True))
        slkDebtObjID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtObjID", True))
        slkStaffID.DataBindings.Add(New Binding("Text", List.ListBind, "StaffID", True))
        slkCreditID.DataBindings.Add(New Binding("Text", List.ListBind, "CreditID", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "Orglrate", True))
        cmbTransID.DataBindings.Add(New Binding("Text", List.ListBind, "TransID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))

        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))

        cldDisDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DisDate", True))
        cldDueDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DueDate", True))
        nudDisPer.DataBindings.Add(New Binding("Value", List.ListBind, "DisPer", True))

        txtInvForm.DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))
        cldInvDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "InvDate", True))
        txtInvRemark.DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))

        ' Bound and validated in BefSave even when Me_Load hides it because IsDual is off.
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))


    End Sub
    ''' <summary>
    ''' Modal use filters by the caller's account and debt object, while normal use filters by the
    ''' current period. FindLoad then restores the saved find setup, and Find runs the first search
    ''' with these defaults.
    ''' </summary>
    Private Sub FindBarLoad()
        If Modal Then
            Dim Where1 As New JS_Find
            With Where1
                .DataField = "DebtAcctID"
                .DataFunc = "Like"
                .DataValue = DebtAcctID
            End With
            Dim Where2 As New JS_Find
            With Where2
                .DataField = "DebtObjID"
                .DataFunc = "Like"
                .DataValue = DebtObjID
            End With
            JS_FindBar1.FindDefaultAdd(Where1)
            JS_FindBar1.FindDefaultAdd(Where2)
        Else
            Dim Where1 As New JS_Find
            With Where1
                .DataField = "PeriodID"
                .DataFunc = "Like"
                .DataValue = JS_PeriodID
            End With
            JS_FindBar1.FindDefaultAdd(Where1)
        End If
        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = True
            ' The export file name is the menu ID plus ".xlsx", so a menu ID of "ABC" exports to
            ' "ABC.xlsx".
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' Fills every lookup used by the bound editors. Most of them get a Copy of a shared table, or
    ''' a filtered table, so that filtering one control does not affect the others.
    ''' </summary>
    Private Sub LoadCombo()
        Dim Trans As New AD_cmbTransList
        With Trans
            .Combo = cmbTransID
            .Where = ""
            .DataLoad()
        End With
        Dim Acct As New CL_cmbAccountList
        ' Only accounts whose iAccount column equals 3 are offered as the debt account.
        Dim dtAcct = From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 3 Select row
        With Acct
            .Combo = cmbDebtAcctID
            .DataSet(dtAcct.JS_Linq2Table(JS_dtAcct))
        End With
        ' ---- Combo Đơn vị ----
        Dim Branch As New AD_cmbBranchList
        With Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = ""
            .DataLoad()
        End With
        Dim DealObj As New CL_slkObjectList
        With DealObj
            .Search = slkDealObjID
            .DataSet(JS_dtObject.Copy)
        End With

        Dim DebtObj As New CL_slkObjectList
        With DebtObj
            .Search = slkDebtObjID
            .DataSet(JS_dtObject.Copy)
        End With

        Dim Staff As New CL_slkObjectList
        ' The staff picker lists only objects flagged IsEmployee.
        Dim dt = From row In JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row

        With Staff
            .Search = slkStaffID
            .DataSet(dt.JS_Linq2Table(JS_dtObject))
        End With

        Dim Credit As New DM_slkCredit
        With Credit
            .Search = slkCreditID
            ' Only unlocked credit contracts are loaded; slkCreditID_BeforePopup narrows them
            ' further.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim Proj As New CL_slkProjList
        With Proj
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With
        ' ---- Combo Nguyên tệ ----
        Dim Orgl As New CL_cmbForgList
        With Orgl
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With
        ' The local variable shadows the field of the same name, so the control has to be reached
        ' through Me.
        Dim cmbiData As New AP_cmbSystemList
        With cmbiData
            .Combo = Me.cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Step 1 checks only the fields needed to generate a number (see btnAutoID_Click), while step
    ''' 0 adds the reference, currency, rate, remark, credit contract and duplicate checks. The
    ''' editors are first written into List, and iStatus is copied to iSave, so ListExists and the
    ''' later save see the current state. It returns False at the first failed group.
    ''' </summary>
    Private Function BefSave(_Step As Byte) As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, so every control is validated and all errors show at once.
        If JS_ErrorValidate(cmbBranchID) Or JS_ErrorValidate(slkDealObjID) Or JS_ErrorValidate(slkDebtObjID) _
            Or JS_ErrorValidate(slkStaffID) Or JS_ErrorValidate(cmbiData) _
            Or JS_ErrorValidate(cmbDebtAcctID) Then Return False
        If _Step = 1 Then Return True
        If JS_ErrorValidate(txtRefID) Or JS_ErrorValidate(cmbOrglID) Or JS_ErrorValidate(nudOrglRate) _
            Or JS_ErrorValidate(txtInvRemark) Then Return False
        '-- Kiem tra HDTD
        If Not slkCreditID.Text.Equals("") AndAlso slkCreditID.GetRowByKeyValue(slkCreditID.Text) IsNot Nothing Then
            ' When a credit contract is chosen, its BankID, AcctID and OrglID must equal the debt
            ' object, account and currency. These are the same keys the popup filters on.
            Dim _Row As DataRow = slkCreditID.GetRowByKeyValue(slkCreditID.Text)
            ' String.Equals(Object) is case-sensitive whatever Option Compare says, and it returns
            ' False for a DBNull column, so a contract without a bank fails here.
            If Not slkDebtObjID.Text.Equals(_Row("BankID")) Then
                JS_Common.JS_ErrorPro.SetError(slkCreditID, "Hợp đồng tín dụng chọn không đúng (Khác mã ngân hàng)")
                Return False
            End If
            If Not cmbDebtAcctID.Text.Equals(_Row("AcctID")) Then
                JS_Common.JS_ErrorPro.SetError(cmbDebtAcctID, "Hợp đồng tín dụng chọn không đúng (Khác mã tài khoản)")
                Return False
            End If
            If Not cmbOrglID.Text.Equals(_Row("OrglID")) Then
                JS_Common.JS_ErrorPro.SetError(cmbOrglID, "Hợp đồng tín dụng chọn không đúng (Khác mã nguyên tệ)")
                Return False
            End If
        End If
        ' A reference number that is already used blocks the save.
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtRefID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtRefID, "Số chứng từ bị trùng.")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The current RefID is handed back through MenuAllow.EntryID however the form closes.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MenuAllow.EntryID = txtRefID.Text
    End Sub
    ''' <summary>
    ''' Lookups are filled before the first search runs and before the editors are bound, so bound
    ''' codes can resolve against loaded lists.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        iStatus = 3
        IniGrid()
        LoadCombo()
        FindBarLoad()
        DataBind()

        lbliData.Visible = JS_SetupAP.IsDual
        cmbiData.Visible = JS_SetupAP.IsDual
        nudOrglRate.MinValue = 0
        nudDisPer.MinValue = 0
        ' The key stays bound but hidden; btnDMI_Click reads it.
        txtDebtID.Width = 0
        ' "d" is the short-date pattern, used for both display and editing.
        cldDebtDate.Properties.DisplayFormat.FormatString = "d"
        cldDebtDate.Properties.EditFormat.FormatString = "d"
        cldDueDate.Properties.DisplayFormat.FormatString = "d"
        cldDueDate.Properties.EditFormat.FormatString = "d"

        ' Adds a Copy item under Add; JS_ActionBar1_MenuClick handles it by its "Copy" tag.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
    Private Sub cmbTransID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransID.TextChanged
        txtTransName.Text = cmbTransID.GetColumnValue("TransName")
    End Sub
    Private Sub cmbOrglID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrglID.TextChanged
        ' Only "VND", compared case-sensitively, makes the rate read-only. While adding or
        ' editing, a currency change also resets the rate to that currency's FixedRate.
        nudOrglRate.ReadOnly = IIf(cmbOrglID.Text.Equals("VND"), True, False)
        If iStatus <= 1 Then Return
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate")
    End Sub
    Private Sub slkDealObjID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDealObjID.EditValueChanged
        ' Changes cascade while adding or editing. A deal object fills the debt object, whose
        ' handler fills the account, staff and currency, and the currency handler then fills the
        ' rate.
        If iStatus <= 1 Then Return
        slkDebtObjID.Text = slkDealObjID.Text
    End Sub
    Private Sub slkDebtObjID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDebtObjID.EditValueChanged
        If iStatus <= 1 Then Return
        ' With no matching row, IsCustomer defaults to 0, so the payable account column is used.
        ' Customers get the receivable account instead.
        If slkDebtObjID.GetColumnValue("IsCustomer", 0) Then
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtRecAcctID", "")
        Else
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtPayAcctID", "")
        End If

        slkStaffID.Text = slkDebtObjID.GetColumnValue("StaffID", "")
        cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
    End Sub

    Private Sub slkCreditID_BeforePopup(sender As Object, e As EventArgs) Handles slkCreditID.BeforePopup
        ' The popup shows only contracts whose AcctID and BankID match the current account and
        ' debt object, mirroring the checks in BefSave.
        Dim CriAcct = DevExpress.Data.Filtering.CriteriaOperator.Parse("[AcctID] = ?", cmbDebtAcctID.Text)
        Dim CriBank = DevExpress.Data.Filtering.CriteriaOperator.Parse("[BankID] = ?", slkDebtObjID.Text)
        slkCreditID.Filter = DevExpress.Data.Filtering.CriteriaOperator.And(CriAcct, CriBank)
    End Sub

    ''' <summary>
    ''' Dates chain while adding or editing: a new RefDate sets DebtDate, whose handler then sets
    ''' InvDate.
    ''' </summary>
    Private Sub cldRefDate_DateTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cldRefDate.DateTimeChanged
        If iStatus <= 1 Then Return
        cldDebtDate.DateTime = cldRefDate.DateTime
    End Sub
    Private Sub cldDebtDate_DateTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cldDebtDate.DateTimeChanged
        If iStatus <= 1 Then Return
        cldInvDate.DateTime = cldDebtDate.DateTime
    End Sub
    ''' <summary>
    ''' While adding or editing, a new DisDate is copied into DueDate.
    ''' </summary>
    Private Sub cldDisDate_DateTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cldDisDate.DateTimeChanged
        If iStatus <= 1 Then Return
        cldDueDate.DateTime = cldDisDate.DateTime
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any reload resets the state to browsing (1), or to empty (0) when no rows came back.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvList.KeyDown
        ' In modal use, Enter on a row selects it and closes the dialog.
        If e.KeyCode = Keys.Enter AndAlso Modal Then
            MenuAllow.EntryID = txtRefID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        If e.Clicks > 1 AndAlso Modal Then
            MenuAllow.EntryID = txtRefID.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        ' The Excel item loads rows through ListExcel and rebinds the grid and action bar just as
        ' DataFind does.
        Select Case sender.Tag
            Case "Excel"
                List.ListExcel()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtRefID.Text
        DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Needs only the step-1 checks. The next number is requested for this menu, entry date, data
    ''' type, branch and deal object, with no bank account.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If Not BefSave(1) Then Return
        Dim TransCode As New AD_clsTransCode
        With TransCode
            .TransID = MenuAllow.MenuID
            .EntryDate = cldRefDate.DateTime
            .DataID = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = slkDealObjID.Text
            .GetNextID()
        End With
        txtRefID.Text = TransCode.NextID
    End Sub
    Private Sub btnDMI_Click(sender As Object, e As EventArgs) Handles btnDMI.Click
        ' Runs only while browsing and only for accounts whose text starts with "341". MenuAllow
        ' is cloned so that appending "R", which turns "X" into "XR", leaves this form's own menu
        ' ID unchanged.
        If Not iStatus = 1 Then Return
        If Not cmbDebtAcctID.Text.StartsWith("341") Then Return
        Dim _Frm As New DM_frmDebtInter
        With _Frm
            .List.DebtID = txtDebtID.Text
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = .MenuAllow.MenuID & "R"
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The active grid filter is turned off so it cannot hide the new row. iStatus is set to 2
    ''' before the defaults are written, so the change handlers cascade them, and ListWrite then
    ''' stores the resulting editor values in the new row.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        slkDealObjID.Text = DebtObjID
        slkDebtObjID.Text = DebtObjID
        cmbDebtAcctID.Text = DebtAcctID
        txtInvRemark.Text = Memo1
        txtRefID.Focus()
        List.ListWrite()
    End Sub
    ''' <summary>
    ''' Deleting is refused for records whose TransID is not "DM" and for branches whose IsDel is 0
    ''' or missing. Both checks run, so both messages can appear.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If Not cmbTransID.Text.Equals("DM") Then
            JS_Funs.JS_ShowAlert(Me, "Nghiệp vụ này Cấm xóa", "Thông báo . . .")
            sender.Tag = "Deny"
        End If
        If cmbBranchID.GetColumnValue("IsDel", 0) = 0 Then
            JS_ErrorPro.SetError(cmbBranchID, "Anh/Chị không có Quyền Xóa chứng từ công nợ của Đơn vị này.")
            sender.Tag = "Deny"
        End If
    End Sub
    ''' <summary>
    ''' After a successful ListDel, the row is removed and its deletion accepted so it is not left
    ''' pending. The position then moves back: with 5 rows, deleting index 4 leaves a count of 4,
    ''' and since 4 &gt;= 4 the last row, index 3, becomes current.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Return
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If Not cmbTransID.Text.Equals("DM") Then
            JS_Funs.JS_ShowAlert(Me, "Nghiệp vụ này Cấm sửa", "Thông báo . . .")
            sender.Tag = "Deny"
        End If
        If cmbBranchID.GetColumnValue("IsEdit", 0) = 0 Then
            JS_ErrorPro.SetError(cmbBranchID, "Anh/Chị không có Quyền Sửa chứng từ công nợ của Đơn vị này.")
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Marks the record as being edited, which enables the cascading handlers.
        iStatus = 3
        cldDebtDate.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        ' Pending edits are committed to the row first, so validation sees them.
        List.ListBind.EndEdit()
        If Not BefSave(0) Then sender.Tag = "Deny"
        If iStatus = 2 Then
            ' A new record also needs the branch's IsAdd right. Unlike IsDel and IsEdit, this call
            ' passes no default.
            If cmbBranchID.GetColumnValue("IsAdd") = 0 Then
                JS_ErrorPro.SetError(cmbBranchID, "Anh/Chị không có Quyền Thêm chứng từ công nợ cho Đơn vị này.")
                sender.Tag = "Deny"
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Validation runs again here, and a successful save returns the form to browsing.
        If Not BefSave(0) Then Return
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the new row; a count below 2 means it was the only row, so the
        ' state becomes empty (0). Undoing an edit rejects every pending change in ListData.
        ' Either way, the previous position is restored.
        Select Case iStatus
            Case 2
                If List.ListCount < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While a record is being changed, CanClose gates the grid and find bar. AutoID is enabled
        ' only while adding, and the interest button only while browsing.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        btnAutoID.Enabled = iStatus = 2
        btnDMI.Enabled = iStatus = 1

    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Copying puts the form into adding state before ListCopy creates the duplicate
                ' row.
                iStatus = 2
                List.ListCopy()
                txtRefID.Focus()
        End Select
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Opens a drill-down report for the current record, only while browsing. Accounts starting
        ' with "1" use report DM12 and all others DM32. "%" selects every branch and object group,
        ' and the period runs from the debt date to the current date.
        If Not iStatus = 1 Then Return
        Dim _Para As New JS_ParaFR
        With _Para
            If cmbDebtAcctID.Text.StartsWith("1") Then
                .MenuID = "DM12"
            Else
                .MenuID = "DM32"
            End If
            .EntryID = txtRefID.Text
            .BranchID = "%"
            .PeriodID = JS_PeriodID
            .Date1 = cldDebtDate.DateTime
            .Date2 = JS_CurrentDate
            .AccountID = cmbDebtAcctID.Text
            .ObjGrpID = "%"
            .ObjectID = slkDebtObjID.Text
            .IsBranch = False
            .IsThrilldown = True
            .iData = cmbiData.Text
            .iReturn = 1
        End With
        FR_Call(_Para)
    End Sub
End Class
