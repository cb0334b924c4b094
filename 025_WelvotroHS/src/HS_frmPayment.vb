' Maintains payment documents: a list grid filtered by a find bar, a document tab whose header
' controls are bound to the list's current row, and a detail grid of rows. All data goes through
' the shared List object. The action bar's add, edit, copy, delete, undo and save handlers set
' iStatus, where 0 means an empty list, 1 browsing, 2 adding and 3 editing. iStatus then decides
' whether the detail reloads, whether grids are read-only and which header fields are enabled.
' Saving runs full validation in BefSave, then writes the details before the header. The popup
' tool buttons run only the first validation step.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.HR

Public Class HS_frmPayment
    Inherits JS_Form

#Region "Properties"
    ''' <summary>
    ''' Single data holder for the form, holding the list binding, list and detail tables, and the
    ''' session and menu keys that every handler reads or sets.
    ''' </summary>
    Private Property List() As New HS_clsPayment
#End Region

#Region "Subs"
    ''' <summary>
    ''' The list layout is restored under the menu ID, and rows are picked with check boxes.
    ''' DockPanel1 is the find bar's panel (see FindBarLoad), so it starts hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim obj As New JS_GridLayout
        With obj
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
    End Sub
    ''' <summary>
    ''' Default filter is the current period. For non-admins, the Except clause hides rows where
    ''' A.iSPC &gt; 1 unless the login created them. Quotes in the login are doubled so the value
    ''' stays one SQL literal: ab'c becomes 'ab''c'.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim obj As New JS_Find
        With obj
            .DataField = "PeriodID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_PeriodID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(obj)
            If JS_Common.JS_IsAdmin = False Then .Except = "(NOT ((A.iSPC>1) AND (H.CreatorID<>'" + Replace(JS_Common.JS_LoginID, "'", "''") + "')))"
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' The bank combo offers only unlocked bank objects, the same filter the detail grid's bank
    ''' column uses in GridDetail. The branch combo is limited to unlocked branches allowed for this
    ''' menu.
    ''' </summary>
    Private Sub ComboLoad()
        Dim oBank As New CL_cmbObjectList
        With oBank
            .Combo = cmbBankObjID
            .Where = "WHERE ((IsLocked=0) AND (IsBank=1))"
            .DataLoad()
        End With
        Dim oDept As New AD_cmbDepartList
        With oDept
            .Combo = cmbDepartID
            .IsAllow = True
            .DataLoad()
        End With
        Dim oBranch As New AD_cmbBranchList
        With oBranch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 2
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim oPreiod As New AD_cmbPeriodList
        With oPreiod
            .Combo = cmbPeriodID
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Header controls follow the current position of ListBind. Moving in the list changes
    ''' txtMRowID, whose TextChanged handler reloads the detail.
    ''' </summary>
    Private Sub DataBind()
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        cmbDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        cmbBankObjID.DataBindings.Add(New Binding("Text", List.ListBind, "BankObjID", True))
        chkIsAdvance.DataBindings.Add(New Binding("Checked", List.ListBind, "IsAdvance", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
    End Sub
    ''' <summary>
    ''' The grid and the action bar share the same ListBind, so the action bar's positions match the
    ''' grid rows.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Does nothing until the form has been shown, so bindings fired during Load do not query
    ''' details.
    ''' </summary>
    Private Sub DetailLoad()
        If IsShowed = False Then Exit Sub
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailData
    End Sub
    ''' <summary>
    ''' _Step 1 stops after the branch, period and locked-period checks; the tool buttons use this.
    ''' _Step 0 also checks the department and the detail rows before a save. ListWrite and iSave
    ''' run before any check, so they happen even when validation fails.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus

        ' Or does not short-circuit, so both combos are validated and both can show an error mark
        ' at once.
        If JS_Funs.JS_ErrorValidate(cmbBranchID, "") Or JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then Return False
        If JS_Funs.JS_PeriodLocked(2, cmbPeriodID.Text, cmbPeriodID) Then Return False
        If _Step = 1 Then Return True
        txtMemo2.Focus()
        If JS_Funs.JS_ErrorValidate(cmbDepartID, "") Then Return False
        ' Pending edits in the bound header and detail rows are committed so RowCount and
        ' IsCheckDetail see them.
        Me.BindingContext.Item(List.ListData).EndCurrentEdit()
        Me.BindingContext.Item(List.DetailData).EndCurrentEdit()
        ' An empty detail is rejected, with the message pair shown through the action bar.
        If dgvDetail.RowCount <= 0 Then
            With JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If

        If IsCheckDetail() = False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' The layout key has "D" appended so the detail layout is stored apart from the list layout
    ''' under the same menu.
    ''' </summary>
    Private Sub GridDetail()
        dgcDetail.Dock = DockStyle.Fill
        Dim obj As New JS_GridLayout
        With obj
            .GridID = MenuAllow.MenuID + "D"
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
            ' Sorting is off so detail rows stay in table order.
            .OptionsCustomization.AllowSort = False
        End With
        ' The bank column's in-grid editor is loaded with the same unlocked-bank filter as the
        ' header combo.
        Dim objBank As JS_ComboX = TryCast(dgvDetail.Columns("BankObjID").ColumnEdit, JS_ComboX)
        Dim oBank As New CL_cmbObjectList
        With oBank
            .ComboX = objBank
            .Where = "WHERE ((IsLocked=0) AND (IsBank=1))"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds all row errors from scratch and returns False if any detail row has one.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim IsCheck As Boolean = True
        dgvDetail.ErrorReset()
        ' AcceptChanges runs before the loop, so every row's state is Unchanged by the time
        ' DetailSave runs.
        List.DetailData.AcceptChanges()
        For Each Row As DataRow In List.DetailData.Rows
            With Row
                .ClearErrors()

                ' A bank fee needs a bank. BankFee 5000 with BankObjID "" marks the cell and
                ' reveals the column if it was hidden. BankFee 0 is never checked.
                If .Item("BankFee") > 0 AndAlso .Item("BankObjID").Equals("") Then
                    .SetColumnError("BankObjID", "Ô (Cell) này bắt buộc nhập.")
                    dgvDetail.Columns("BankObjID").Visible = True
                End If

                If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If List.DetailData.HasErrors Then IsCheck = False
        Return IsCheck
    End Function
#End Region

#Region "Forms Manager"
    ''' <summary>
    ''' Selects every page of each tab control from last to first, so each page is visited once and
    ''' every control ends on its first page. The inner tabs are cycled once for each outer page.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For I As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For A As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = A
            Next
            For C As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = C
            Next
        Next
    End Sub
    ''' <summary>
    ''' List.MenuID is set before the grids, combos and find bar load.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.MenuID = MenuAllow.MenuID
        GridList()
        GridDetail()
        ComboLoad()
        FindBarLoad()
        DataBind()
        ' Zero width hides the ID box while it stays bound, so its TextChanged event still drives
        ' detail loading.
        txtMRowID.Width = 0
        ' The "Copy" tag added here is the value MenuClick matches to call Copy.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub
#End Region

#Region "Data Change"
    ''' <summary>
    ''' Details reload only while browsing and on the document tab. During add or edit, an ID change
    ''' must not replace the rows being entered.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub
        DetailLoad()
    End Sub
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter applies on the list page only while browsing or empty.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                ' In add or edit mode the current detail is kept. Handlers that switch to pageDoc
                ' before raising iStatus still get a reload here.
                If iStatus > 1 Then Exit Sub

                DetailLoad()
        End Select
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' Every reload of the list resets the mode to 0 (no rows) or 1 (browsing), dropping any
        ' add or edit state.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub cmbDepartID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartID.TextChanged
        ' The branch always follows the chosen department's BranchID column. In add or edit mode
        ' the branch can be typed only when no department is chosen.
        cmbBranchID.Text = cmbDepartID.GetColumnValue("BranchID")
        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = cmbDepartID.Text.Equals("")
    End Sub
    Private Sub cmbBranchID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBranchID.TextChanged
        If iStatus <= 1 Then Exit Sub
        cmbBranchID.Enabled = cmbDepartID.Text.Equals("")
    End Sub
#End Region

#Region "Actionbar"
    ''' <summary>
    ''' Sends the current document's mode, ID, branch and the period's Date2 to the action bar
    ''' before delete, edit or save; it also shows the document tab.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cmbPeriodID.GetColumnValue("Date2")
            .ActionBarGet()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False

        List.ListAdd()
        ' iStatus becomes 2 before the tab switch, so the tab handler skips its reload. The
        ' explicit DetailLoad then loads the detail for the new row.
        iStatus = 2
        tabList.SelectedTabPage = pageDoc
        DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' "Deny" in the sender's Tag cancels the action, as in ClickEdit.
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel = False Then Exit Sub

        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)

        ' Keeps the cursor at the same index. With 3 rows and PositionOld 2, deleting leaves 2
        ' rows, so MoveLast goes to index 1. Otherwise the next row slides into the old index.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
        ' With no rows left, there is no position change to reload the detail, so it is reloaded
        ' directly.
        If iStatus = 0 Then DetailLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' The tab switch happens while iStatus is still 1, so the tab handler loads the current
        ' detail before edit mode starts.
        tabList.SelectedTabPage = pageDoc
        iStatus = 3
        Dim rPos As DataRow = List.ListPosition
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' Printing is keyed on the current document's ID, passed as SessionID.
        List.SessionID = txtMRowID.Text
        List.MenuID = MenuAllow.MenuID
        List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            ' Each save gets a fresh SessionID. Details are written first, and a failed ListSave
            ' leaves iStatus unchanged, so the user stays in add or edit mode.
            .SessionID = JS_Funs.JS_NewID
            If .DetailSave() = False Then Exit Sub
            If .ListSave() Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row, then sets mode 0 or 1 from the remaining
                ' count.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                iStatus = 1
                ' Undoing an edit restores the original header values through RejectChanges.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position is unchanged, nothing fires a binding change, so the detail reloads
        ' directly. Otherwise the move changes txtMRowID, whose handler reloads it; iStatus is
        ' already 1 or 0 by then.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()
        ' The list grid and the find bar are usable only when CanClose is true.
        dgcList.Enabled = CanClose

        With dgvDetail
            ' Detail cells are editable only in add or edit mode. New rows come from the tool
            ' buttons, not the grid's new-row line.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        JS_FindBar1.Enabled = CanClose
        Select Case iStatus
            Case 1
            Case 2
                cmbDepartID.Focus()
            Case 3
                ' In edit mode the branch is locked whatever the department.
                cmbBranchID.Enabled = False
                cmbPeriodID.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        Select Case e.KeyCode
            Case Keys.N
                Copy()
        End Select
    End Sub
    Private Sub Copy()
        ' Copy needs add rights and browsing mode.
        If JS_ActionBar1.AddEnable = False Then Exit Sub

        If iStatus <> 1 Then Exit Sub
        ' The tab switch happens before iStatus becomes 2, so the tab handler loads the source
        ' document's detail, and ListCopy then works on it.
        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()
    End Sub
#End Region

#Region "Detail"
    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen = True Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' The tool buttons can change the detail, so they are enabled only in add or
                    ' edit mode.
                    btnExcel.Enabled = iStatus > 1
                    btnGet.Enabled = iStatus > 1
                    btnSet.Enabled = iStatus > 1
                    btnSelect.Enabled = iStatus > 1
                End If
        End Select
    End Sub
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        ' Needs a branch and an unlocked period. The popup stays open during the wait form and
        ' closes afterwards.
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        JS_Funs.JS_WaitFormShow()

        List.Detail_Get()
        dgcDetail.DataSource = List.DetailData

        JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If BefSave(1) = False Then Exit Sub

        ' The current detail is saved under a fresh SessionID before Detail_Set rebuilds it.
        List.SessionID = JS_Funs.JS_NewID
        If List.DetailSave = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        JS_Funs.JS_WaitFormShow()

        List.Detail_Set()
        dgcDetail.DataSource = List.DetailData

        JS_Funs.JS_WaitFormClose()
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' The employee picker is limited to the header's branch and department. Each employee
        ' picked adds one detail row through DetailNew, filling its ID, code and name.
        Dim Frm As New HR_frmEmpMulti
        With Frm
            .MenuAllow = MenuAllow.Clone
            .BranchID = cmbBranchID.Text
            .DepartID = cmbDepartID.Text
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For I As Integer = 0 To .Listed.Count - 1
                    Dim nR As DataRow = List.DetailNew
                    nR.Item("EmpRowID") = .Listed.Item(I).EmpRowID
                    nR.Item("EmpID") = .Listed.Item(I).EmpID
                    nR.Item("EmpName") = .Listed.Item(I).EmpName
                Next
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If BefSave(1) = False Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim Frm As New AP_ImportExcel
        With Frm
            ' The import dialog uses the HSP.xlsx workbook. The detail grid is rebound only when
            ' the dialog returns OK, but the popup closes either way.
            .Excel = "HSP.xlsx"
        End With
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            JS_Funs.JS_WaitFormShow()
            List.Detail_Excel()
            dgcDetail.DataSource = List.DetailData
            JS_Funs.JS_WaitFormClose()
        End If
        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

End Class
