' Maintains the list of allowance definitions in one form. The find bar picks which rows List
' loads, the grid and the detail editors share List.ListBind, and the action bar runs add, copy,
' edit, save, undo and delete through List. The inherited iStatus field holds the mode: 0 when no
' rows, 1 browsing, 2 adding, 3 editing. The StatusChanged handler enables the grid, find bar and
' child-form buttons from that mode. Me_Load must set List.MenuID, fill the lookups in GridList,
' then bind the editors once in DataBind. With Option Compare Text, the Select Case matches on
' menu tags ignore case.
Option Compare Text
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Public Class HR_frmAllowance
    Inherits Libs.JS_Form

#Region "Các thông số chung"

#End Region

#Region "Khai báo các Class dùng chung"
    ''' <summary>
    ''' Single data holder for the form: every load, binding, save, delete and print goes through
    ''' this instance and its ListBind.
    ''' </summary>
    Private Property List As New HR_clsAllowance
#End Region

#Region "CÁC THỦ TỤC DÙNG CHUNG"
    ''' <summary>
    ''' Fills every lookup before DataBind attaches the editors, so bound codes already have rows to
    ''' match, then sets up the find bar.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "HRA"
            .GridView = dgvList
            .Layout()
        End With
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            ' Only unlocked branches are offered.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbCalcID
            .FilterID = "HRA2"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbWorkID
            .FilterID = "HRA3"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbValueID
            .FilterID = "HRA4"
            .DataLoad()
        End With
        With New CL.AP_cmbSystemList
            .Combo = cmbPrintID
            .FilterID = "HRAP"
            .DataLoad()
        End With
        With New CL.CL_cmbAccountList
            .Combo = cmbSalaryAcctID
            ' The salary account list keeps only accounts whose AccountID starts with "334"; the
            ' expense list below keeps rows whose iAccount is above 1.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct
                                           Where row.Field(Of String)("AccountID").StartsWith("334")
                                           Select row), JS_Common.JS_dtAcct))
        End With
        With New CL.CL_cmbAccountList
            .Combo = cmbExpAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct
                                           Where row.Field(Of Byte)("iAccount") > 1
                                           Select row), JS_Common.JS_dtAcct))
        End With
        With New CL.CL_slkProjList()
            .Search = slkProjID
            ' Each search editor gets a Copy of the shared table, so its filtering does not act on
            ' the common table.
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With
        With New CL.CL_slkJobList()
            .Search = slkJobID
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With
        With New CL.CL_slkCostList()
            .Search = slkCostID
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            ' Passes the find bar a condition on this form's MenuID, then loads the saved "HRA"
            ' search and runs it.
            .Except = "(E.MenuID = '" & MenuAllow.MenuID & "')"
            .FindLoad("HRA")
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Reloads List with the find bar's condition and rebinds the grid and action bar to ListBind;
    ''' the new data source raises dgvList_DataSourceChanged, which resets iStatus.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Binds every editor to the current row of ListBind with formatting enabled. It must run only
    ''' once: binding the same control property a second time makes WinForms throw.
    ''' </summary>
    Private Sub DataBind()
        txtAllowanceID.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceID", True))
        txtAllowanceName1.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceName1", True))
        txtAllowanceName2.DataBindings.Add(New Binding("Text", List.ListBind, "AllowanceName2", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbCalcID.DataBindings.Add(New Binding("Text", List.ListBind, "CalcID", True))
        cmbPrintID.DataBindings.Add(New Binding("Text", List.ListBind, "PrintID", True))
        cmbValueID.DataBindings.Add(New Binding("Text", List.ListBind, "ValueID", True))
        cmbWorkID.DataBindings.Add(New Binding("Text", List.ListBind, "WorkID", True))
        nudAmtTitular.DataBindings.Add(New Binding("Value", List.ListBind, "AmtTitular", True))
        nudAmtCalcPit.DataBindings.Add(New Binding("Value", List.ListBind, "AmtCalcPit", True))
        nudiDec.DataBindings.Add(New Binding("Value", List.ListBind, "iDec", True))
        nudiOrder.DataBindings.Add(New Binding("Value", List.ListBind, "iOrder", True))
        nudiShift.DataBindings.Add(New Binding("Value", List.ListBind, "iShift", True))
        chkIsBranch.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBranch", True))
        chkIsAVG.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAVG", True))
        chkIsBonus.DataBindings.Add(New Binding("Checked", List.ListBind, "IsBonus", True))
        chkIsInsur.DataBindings.Add(New Binding("Checked", List.ListBind, "IsInsur", True))
        chkIsOut.DataBindings.Add(New Binding("Checked", List.ListBind, "IsOut", True))
        chkIsDiff.DataBindings.Add(New Binding("Checked", List.ListBind, "IsDiff", True))
        chkIsRange.DataBindings.Add(New Binding("Checked", List.ListBind, "IsRange", True))
        chkIsAudit.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAudit", True))
        chkIsLocked.DataBindings.Add(New Binding("Checked", List.ListBind, "IsLocked", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
        cmbSalaryAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "SalaryAcctID", True))
        cmbExpAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "ExpAcctID", True))
        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
    End Sub

    ''' <summary>
    ''' Returns True only when all checks pass; on any failure it leaves the error icons set and
    ''' shows the "ErrorSave" alert.
    ''' </summary>
    Private Function BefSave() As Boolean
        BefSave = False
        ' Clears icons left by an earlier attempt before writing the record and passing the mode
        ' to List.
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        ' Moving focus and ending the current edit pushes any value still held in an editor into
        ' the bound row before the checks read it.
        txtAllowanceName1.Focus()
        Me.BindingContext(List.ListData).EndCurrentEdit()
        ' Or, not OrElse, runs every check, so all empty required fields on the first page get an
        ' icon in one pass. This branch has no body and falls through to the alert.
        If JS_Funs.JS_ErrorValidate(txtAllowanceID, "") Or
            JS_Funs.JS_ErrorValidate(txtAllowanceName1, "") Or
            JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or
            JS_Funs.JS_ErrorValidate(cmbCalcID, "") Or
            JS_Funs.JS_ErrorValidate(cmbValueID, "") Or
            JS_Funs.JS_ErrorValidate(cmbWorkID, "") Or
            JS_Funs.JS_ErrorValidate(cmbPrintID, "") Then
        ElseIf JS_Funs.JS_ErrorValidate(txtRemark, "") Then
            ' The remark and the project, job and cost fields sit on page2, which is brought
            ' forward so the flagged field can be seen.
            XtraTabControl1.SelectedTabPage = page2
        ElseIf cmbExpAcctID.GetColumnValue("IsProj", 0) AndAlso JS_Funs.JS_ErrorValidate(slkProjID, "") Then
            XtraTabControl1.SelectedTabPage = page2
        ElseIf cmbExpAcctID.GetColumnValue("IsJob", 0) AndAlso JS_Funs.JS_ErrorValidate(slkJobID, "") Then
            XtraTabControl1.SelectedTabPage = page2
        ElseIf cmbExpAcctID.GetColumnValue("IsCost", 0) AndAlso JS_Funs.JS_ErrorValidate(slkCostID, "") Then
            XtraTabControl1.SelectedTabPage = page2
        ElseIf iStatus = 2 AndAlso List.ListExists Then
            JS_Common.JS_ErrorPro.SetIconAlignment(txtAllowanceID, ErrorIconAlignment.MiddleLeft)
            JS_Common.JS_ErrorPro.SetError(txtAllowanceID, "Mã phụ cấp bị trùng.")
        Else
            Return True
        End If
        If BefSave = False Then AP.Func.AP_ShowAlertPanel("ErrorSave")
    End Function
#End Region

#Region "Các thủ tục khi Load"
    ''' <summary>
    ''' Order matters: List needs MenuID before GridList and the find bar load data, and DataBind
    ''' needs the filled combos.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        DataBind()
        ' The gift button appears only under menu "HRG".
        btnGift.Visible = (MenuAllow.MenuID.Equals("HRG"))

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ' Adds a Copy item under the Add button; its Tag "Copy" is handled in
        ' JS_ActionBar1_MenuClick.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects each tab from last to first, so every page is shown once and the form ends on
        ' the first page.
        For i As Integer = XtraTabControl1.TabPages.Count - 1 To 0 Step -1
            XtraTabControl1.SelectedTabPageIndex = i
        Next i
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' After any reload the form is browsing if rows exist, else empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
#End Region

#Region "Các thủ tục điều khiển ngầm"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' Reloads List from Excel and rebinds like DataFind.
                List.ListExcel()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub

    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        ' Hands the current ID back through MenuAllow; setting DialogResult closes the form when
        ' it is shown as a dialog.
        MenuAllow.EntryID = txtAllowanceID.Text
        DialogResult = DialogResult.OK
    End Sub


    Private Sub cmbCalcID_TextChanged(sender As Object, e As EventArgs) Handles cmbCalcID.TextChanged
        ' Shows the CodeName column of the chosen row beside each code combo.
        txtCalcName.Text = cmbCalcID.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbValueID_TextChanged(sender As Object, e As EventArgs) Handles cmbValueID.TextChanged
        txtValueName.Text = cmbValueID.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbWorkID_TextChanged(sender As Object, e As EventArgs) Handles cmbWorkID.TextChanged
        txtWorkName.Text = cmbWorkID.GetColumnValue("CodeName")
    End Sub


    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' iStatus is set after ListAdd creates the new row, and the cursor goes to the ID, which
        ' is editable only while adding.
        List.ListAdd()
        iStatus = 2
        txtAllowanceID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        JS_ActionBar1.MsgClear()
        ' If List.ListRef reports the ID is referenced, the message is set and the Tag "Deny" is
        ' placed on the sender.
        If List.ListRef() Then
            JS_ActionBar1.MsgSet = String.Format("Mã '{0}' đã sử dụng (có tham chiếu).", txtAllowanceID.Text)
            sender.Tag = "Deny"
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The row is removed at PositionOld, and AcceptChanges keeps it from staying as a pending
        ' deletion. Example: with 5 rows, deleting position 4 leaves Count 4, so it moves to the
        ' last row (3). Deleting position 1 stays at 1, which now shows the next row.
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

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtAllowanceName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            ' Only a record that passed BefSave is committed to ListBind and saved; iStatus
            ' returns to browsing only if ListSave succeeds.
            .ListBind.EndEdit()
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the unsaved new row, so 2 or more means a saved row
                ' remains. Example: 1 saved plus 1 new gives 2, so browsing; only the new row
                ' gives empty.
                If List.ListCount >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Edit mode reverts the changed field values instead of removing a row.
                List.ListData.RejectChanges()
        End Select
        ' Returns to the row that was current before the add or edit began.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' While a record is being added or edited, the grid and find bar stay disabled, and the
        ' grid filter is off.
        dgcList.Enabled = CanClose
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        ' Child forms act on a saved allowance, so their buttons work only in browse mode;
        ' renaming the ID also needs the menu's edit right.
        btnApply.Enabled = (iStatus = 1)
        btnCalc.Enabled = btnApply.Enabled
        btnWork.Enabled = btnApply.Enabled
        btnValue.Enabled = btnApply.Enabled
        btnGift.Enabled = btnApply.Enabled
        btnID.Enabled = (iStatus = 1) AndAlso MenuAllow.IsEdit
        If iStatus = 3 Then txtAllowanceID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub

    Private Sub Copy()
        ' Copy follows the same permission as Add. iStatus is set to 2 before ListCopy fills the
        ' new row, so BefSave later checks the ID for duplicates.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtAllowanceID.Focus()
    End Sub
#End Region

#Region "Các thủ tục maGianc"

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        If iStatus <> 1 Then Exit Sub
        ' Calc codes C95, C97 and C99 open no apply form. The apply form treats the value as an
        ' amount when the value code is V01 or V99.
        If {"C95", "C97", "C99"}.Contains(cmbCalcID.Text) Then Exit Sub

        Dim f As New HR_frmAllowanceApply
        With f
            .BranchID = cmbBranchID.Text
            ' Each child form gets a clone of MenuAllow with its own MenuID, plus the current
            ' allowance ID and name.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRAE"
            .List.AllowanceID = txtAllowanceID.Text
            .AllowanceName = txtAllowanceName1.Text
            .List.IsRange = chkIsRange.Checked
            .IsAmount = {"V01", "V99"}.Contains(cmbValueID.Text)
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub btnWork_Click(sender As Object, e As EventArgs) Handles btnWork.Click
        If iStatus <> 1 Then Exit Sub
        ' No shift form for work code W99 or calc codes C95 and C99.
        If cmbWorkID.Text.Equals("W99") Then Exit Sub
        If {"C95", "C99"}.Contains(cmbCalcID.Text) Then Exit Sub
        Dim f As New HR_frmAllowanceShift
        With f
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRAW"
            .Shift.AllowanceID = txtAllowanceID.Text
            .AllowanceName = txtAllowanceName1.Text
            .WorkID = cmbWorkID.Text
            .WorkName = txtWorkName.Text
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub btnValue_Click(sender As Object, e As EventArgs) Handles btnValue.Click
        If iStatus <> 1 Then Exit Sub
        ' No value form for value code V99 or calc codes C95 and C99.
        If {"V99"}.Contains(cmbValueID.Text) Then Exit Sub
        If {"C95", "C99"}.Contains(cmbCalcID.Text) Then Exit Sub

        Dim f As New HR_frmAllowanceValue
        With f
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRAV"
            .Val.AllowanceID = txtAllowanceID.Text
            .AllowanceName = txtAllowanceName1.Text
            .CalcID = cmbCalcID.Text
            .WorkID = cmbWorkID.Text
            .WorkName = txtWorkName.Text
            .ShowDialog(Me)
        End With
    End Sub

    ''' <summary>
    ''' Opens the rename dialog with the current ID and the editor's MaxLength. On OK the new ID is
    ''' written into the bound ID editor.
    ''' </summary>
    Private Sub btnID_Click(sender As Object, e As EventArgs) Handles btnID.Click
        Dim f As New AP.CL_frmReID
        With f
            .CLID = "HRA"
            .CLName = Me.Text
            .ID1 = txtAllowanceID.Text
            .MaxLen = txtAllowanceID.Properties.MaxLength
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtAllowanceID.Text = .ID2
            End If
        End With
    End Sub

    Private Sub btnGift_Click(sender As Object, e As EventArgs) Handles btnGift.Click
        ' Gifts are edited only for a saved allowance in browse mode.
        If iStatus <> 1 Then Exit Sub

        Dim f As New HR_frmAllowanceGift
        With f
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = "HRAG"
            .Gift.AllowanceID = txtAllowanceID.Text
            .AllowanceName = txtAllowanceName1.Text
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
    End Sub
#End Region
End Class
