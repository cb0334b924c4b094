' Maintains interest calculation periods, pairing a master list grid with a document page whose
' detail rows are computed by DetailCalc. Load sets up the grids, combos and bindings, and the
' find bar fills the list through DataFind. Moving to another row changes the bound key box, which
' reloads the detail rows. Action bar events drive add, edit, save, undo and delete, all sharing
' the iStatus mode (0 empty, 1 browsing, 2 adding, 3 editing). Changing the branch, debt account
' or dates while adding or editing clears the computed detail, and save requires detail rows, so a
' recalculation is needed before saving.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraEditors.Controls
Public Class DM_frmInterest
    Inherits JS_Form
    ''' <summary>
    ''' Holds the master rows (ListData, ListBind) and the detail table (DetailData); every grid,
    ''' control binding and action in the form reads from or writes through it.
    ''' </summary>
    Private List As New DM_clsInterest ' Lá»›p danh sÃ¡ch
    ''' <summary>
    ''' The checkbox multi-select lets several list rows be picked, which ClickPrint reads through
    ''' GetSelectedRows.
    ''' </summary>
    Private Sub GridList()
        With New Libs.JS_GridLayout()
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Each account combo gets a filtered subset of JS_dtAcct: debt accounts where iAccount is 3,
    ''' expense accounts where iAccount is 6 or 7, and tax accounts whose AccountID starts with
    ''' "333". The branch combo lists only unlocked branches.
    ''' </summary>
    Private Sub ComboLoad()
        'Combo chá»n Ä‘Æ¡n vá»‹
        With New CL.AD_cmbBranchList()
            .MenuID = Me.MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"

            .DataLoad()
        End With
        'Combo Tk cÃ´ng ná»£, loai acct=3
        With New CL.CL_cmbAccountList()
            .Combo = cmbDebtAcctID
            ' Field(Of Byte) needs the iAccount column to hold Byte values, or the cast throws.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 3 Select row), JS_Common.JS_dtAcct))
        End With

        'Combo tk chi phi. loai acct=6hoac7
        With New CL.CL_cmbAccountList()
            .Combo = cmbExpAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {6, 7}.Contains(row.Field(Of Byte)("iAccount")) Select row), JS_Common.JS_dtAcct))
        End With
        'COMBO tk thuáº¿ Ä‘Æ¡n vá»‹, bat dau bang 333
        With New CL.CL_cmbAccountList()
            .Combo = cmbTaxAcctID
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("333") Select row), JS_Common.JS_dtAcct))
        End With
    End Sub
    ''' <summary>
    ''' Every binding points at ListBind, so changing its position refills these controls; the
    ''' txtMRowID binding is what makes a row change reload the detail through its TextChanged
    ''' handler.
    ''' </summary>
    Private Sub DataBind()
        With List
            txtMRowID.DataBindings.Add(New Binding("Text", .ListBind, "MRowID", True))
            cldDate1.DataBindings.Add(New Binding("DateTime", .ListBind, "Date1", True))
            cldDate2.DataBindings.Add(New Binding("DateTime", .ListBind, "Date2", True))

            cmbBranchID.DataBindings.Add(New Binding("Text", .ListBind, "BranchID", True))
            cmbDebtAcctID.DataBindings.Add(New Binding("Text", .ListBind, "DebtAcctID", True))
            cmbExpAcctID.DataBindings.Add(New Binding("Text", .ListBind, "ExpAcctID", True))
            cmbTaxAcctID.DataBindings.Add(New Binding("Text", .ListBind, "TaxAcctID", True))

            txtMemo1.DataBindings.Add(New Binding("Text", .ListBind, "Memo1", True))
            txtMemo2.DataBindings.Add(New Binding("Text", .ListBind, "Memo2", True))
            nudTaxRate.DataBindings.Add(New Binding("Value", .ListBind, "TaxRate", True))

            nudEarlyRate.DataBindings.Add(New Binding("Value", .ListBind, "EarlyRate", True))


        End With

    End Sub
    ''' <summary>
    ''' Reloads the list with the find bar's where clause and hands the same binding source to both
    ''' the grid and the action bar, so they share one position.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        With List
            .ListLoad(where)
            dgcList.DataSource = .ListBind
            JS_ActionBar1.DataSource = .ListBind
        End With
    End Sub
    ''' <summary>
    ''' Runs before the save, edit and delete actions. It switches to the document page and passes
    ''' the current mode, transaction, key, branch and date to the action bar before ActionBarGet.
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
            .Info.DocumentDate = cldDate1.DateTime

            .ActionBarGet()
        End With
    End Sub
    ''' <summary>
    ''' With iStep 1 (used by btnDebt before calculating), only the header is checked: the four
    ''' combos and the date order. Any other step also commits pending edits, requires Memo1 and at
    ''' least one detail row, and rejects a period already calculated. Each failure sets a message
    ''' and returns False.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = Me.iStatus
        Dim lError As Boolean = False
        ' lBost collects every combo result, so all empty combos get flagged in one pass instead
        ' of stopping at the first.
        Dim lBost As Boolean = False
        lError = JS_Funs.JS_ErrorValidate(cmbDebtAcctID, "")
        lBost = lBost Or lError
        lError = JS_Funs.JS_ErrorValidate(cmbBranchID, "")
        lBost = lBost Or lError
        lError = JS_Funs.JS_ErrorValidate(cmbExpAcctID, "")
        lBost = lBost Or lError
        lError = JS_Funs.JS_ErrorValidate(cmbTaxAcctID, "")
        lBost = lBost Or lError
        If lBost Then Return False
        ' Only a negative day difference is rejected, so equal dates pass. For example, From 10th
        ' and To 9th gives -1, which is refused.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Từ ngày phải <= Đến ngày. Anh/Chị vui lòng kiểm tra lại."
                .Msg2 = "Must be: From date <= To date"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If iStep = 1 Then Return True
        ' Moving focus off the grid lets its editor commit, and the EndCurrentEdit calls then push
        ' pending values into the list and detail rows before they are checked.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()

        lError = JS_Funs.JS_ErrorValidate(txtMemo1, "")
        If lError Then Return False
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        dgvDetail.UpdateSummary()
        dgvDetail.ErrorReset()
        ' This is checked last, so the existing-period lookup runs only after every local check
        ' has passed.
        If List.ListExists() Then
            With JS_Common.JS_Msg
                .Msg1 = "Khoảng thời gian này đã tính lãi."
                .Msg2 = "This time period was calculated"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The layout key adds "D" so the detail grid's layout is stored apart from the list grid's.
    ''' Users can only edit values in place, with no adding or deleting of rows, and sorting is off
    ''' so rows keep their computed order.
    ''' </summary>
    Private Sub GridDetail()

        dgcDetail.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout()
            .GridID = Me.MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub DetailLoad()
        ' Does nothing until the form has been shown, so binding events fired during Load trigger
        ' no detail query.
        If IsShowed = False Then Return
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub

    ''' <summary>
    ''' While adding or editing, keeps IncomeAmt equal to InterAmt minus TaxAmt; for example, an
    ''' interest of 1000 and tax of 50 gives 950. Under Option Compare Text, the column names match
    ''' regardless of case.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged

        If iStatus <= 1 Then Exit Sub
        Dim lRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "InterAmt", "TaxAmt"
                lRow("IncomeAmt") = lRow("InterAmt") - lRow("TaxAmt")
        End Select
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F8) Then
            dgcDetail.SetFocus()
        End If
    End Sub
    ''' <summary>
    ''' Selecting the pages from last to first leaves the first page selected, with every page
    ''' having been made current once.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'This is a tweak because Windows Form pre-loads the second object.
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
        Next

        For i As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
            tabDetail.SelectedTabPageIndex = i
        Next
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' List.Trans is read from the action bar, so DataGet must fill it first. The combos get
        ' their data in ComboLoad before DataBind attaches the bindings.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)

        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the key box while keeping its binding, so its TextChanged still fires
        ' on row changes.
        txtMRowID.Width = 0
    End Sub

    ''' <summary>
    ''' Reloads the detail only when browsing on the document page. This avoids overwriting rows
    ''' being edited and querying for every row passed in the list.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub

    ''' <summary>
    ''' On the list page, the filter is active only in browse modes. Opening the document page turns
    ''' the filter off and, when browsing, reloads the current detail.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                DetailLoad()
        End Select

    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick

        DataFind(JS_FindBar1.Where)
    End Sub

    ''' <summary>
    ''' Works only when browsing a loaded row (iStatus = 1) and opens the entry panel for the
    ''' current document key and branch.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Exit Sub

        Dim aParam As New JS_ParaFR
        With aParam
            .MenuID = Me.MenuAllow.MenuID
            .OptionText = Me.Text
            .BranchID = cmbBranchID.Text
            .MRowID = txtMRowID.Text
            .SessionID = ""
        End With
        AP.Func.AP_ShowEntryPanel(aParam, tabList)
    End Sub
    ''' <summary>
    ''' Opens the remark dialog with the focused cell's text; on OK, the edited text goes into both
    ''' the cell editor and the underlying row.
    ''' </summary>
    Private Sub dgvDetail_ButtonEditClick(sender As Object, e As ButtonPressedEventArgs) Handles dgvDetail.ButtonEditClick
        Dim lRow As DataRow
        lRow = dgvDetail.GetDataRow(dgvDetail.FocusedRowHandle)
        If lRow Is Nothing Then Exit Sub
        With New Libs.AP_Remark()
            .Remark = lRow(dgvDetail.FocusedColumn.Name)
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                dgvDetail.SetFocusedValue(.Remark)
                lRow(dgvDetail.FocusedColumn.Name) = .Remark
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' The filter is turned off so the new row cannot be hidden. The new row then gets its detail
    ''' loaded before the action bar is informed.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        tabList.SelectedTabPage = pageDoc
        List.ListAdd()
        iStatus = 2
        DetailLoad()
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' A Tag of "Deny" means the action bar refused the action.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If Not List.ListDel Then Exit Sub
        ' After the store delete succeeds, the row is removed locally and AcceptChanges keeps it
        ' from lingering as a pending deletion.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' Stays at the same index when possible, otherwise goes to the last row. For example,
        ' deleting index 4 of 5 leaves 4 rows, and since 4 < 4 fails, it moves to index 3.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
        ' With rows left, the new current key reloads the detail through txtMRowID_TextChanged; an
        ' empty list has no key change, so the reload is done here.
        If iStatus = 0 Then DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        With List.ListPosition
            ' iApp is changed only when the transaction's IsApp flag is False.
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim lMRowID As String = ""
        ' With at most one list row selected, or from the document page, the current key is
        ' printed; otherwise an empty key is passed with the list grid so ListPrt works from the
        ' selection.
        If dgvList.GetSelectedRows.Count <= 1 OrElse tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then
            lMRowID = txtMRowID.Text
        End If
        List.SessionID = AP.Func.ListPrt(MenuAllow.MenuID, dgvList, lMRowID, "MRowID")
        List.ListPrint()

    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Detail and header are saved under one new session ID, and a failed detail save stops the
        ' header save.
        If Not BefSave(0) Then Exit Sub
        With List
            .SessionID = JS_Funs.JS_NewID()
            If Not .DetailSave Then Exit Sub
        End With

        With List
            .SessionID = List.SessionID
            .iSave = iStatus
            ' Commits the bound control values into the current row before ListSave reads it.
            .ListBind.EndEdit()
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' ListCount still includes the unsaved new row. For example, 1 saved row plus the
                ' new one gives 2, so the mode returns to 1.
                If List.ListCount > 1 Then iStatus = 1 Else iStatus = 0
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges restores every row of ListData to its last accepted values.
                List.ListData.RejectChanges()
        End Select
        ' If the position is unchanged, no key change will reload the detail, so it is reloaded
        ' here.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' The list grid, detail sorting and find bar follow CanClose, and the detail is editable only
    ''' when iStatus &gt; 1. Filters and sorting are cleared so the detail rows show in their
    ''' computed order.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        With dgvDetail
            .OptionsBehavior.Editable = IIf(iStatus > 1, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()

        End With
        JS_FindBar1.Enabled = CanClose
        JS_Common.JS_ErrorPro.Clear()
    End Sub

    ''' <summary>
    ''' The tools popup is anchored to the current detail tab, and its debt button is enabled only
    ''' when adding or editing.
    ''' </summary>
    Private Sub tabDetail_CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage

        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            btnDebt.Enabled = iStatus >= 2
        End If

    End Sub

    Private Sub btnDebt_Click(sender As Object, e As EventArgs) Handles btnDebt.Click
        ' Needs only the header check, then DetailCalc rebuilds the rows. Outer-click closing of
        ' the popup is suspended during the calculation and restored afterwards.
        If Not BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.DetailCalc()
        dgcDetail.DataSource = List.DetailData
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The account name is refreshed in every mode. When adding or editing, detail rows computed
    ''' for the old account are discarded.
    ''' </summary>
    Private Sub cmbDebtAcctID_TextChanged(sender As Object, e As EventArgs) Handles cmbDebtAcctID.TextChanged
        txtDebtAcctName.Text = cmbDebtAcctID.GetColumnValue("AccountName1")
        If iStatus <= 1 Then Exit Sub
        List.DetailData.Rows.Clear()
    End Sub

    Private Sub cmbBranchID_TextChanged(sender As Object, e As EventArgs) Handles cmbBranchID.TextChanged
        ' As with the debt account, a branch change while adding or editing clears the computed
        ' detail, which must then be recalculated before save can pass.
        If iStatus <= 1 Then Exit Sub
        List.DetailData.Rows.Clear()
    End Sub

    Private Sub cldDate1_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDate1.DateTimeChanged
        ' A new From date invalidates the computed rows while adding or editing.
        If iStatus <= 1 Then Exit Sub
        List.DetailData.Rows.Clear()
    End Sub

    Private Sub cldDate2_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDate2.DateTimeChanged
        ' A new To date likewise clears the computed rows while adding or editing.
        If iStatus <= 1 Then Exit Sub
        List.DetailData.Rows.Clear()
    End Sub
End Class
