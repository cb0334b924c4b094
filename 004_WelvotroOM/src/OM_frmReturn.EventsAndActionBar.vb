' Handles the events of a return-document form and its action bar. A numeric iStatus gates almost
' every handler: data-source changes, delete and undo set it to 0 or 1 from the list count, add
' and copy set 2, and edit sets 3. Add, edit, save, undo and delete move the bound list, change
' iStatus and then call DetailLoad, LockControl and SetActionBar to refresh the detail grids and
' control states. Saving runs a fixed chain of checks and saves through List, IV and Dev that
' share one new SessionID, and the first failure stops the chain.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.MM

Partial Public Class OM_frmReturn
    Inherits JS_Form

    ''' <summary>
    ''' Both loops count down to 0, so every page of tabList, tabCommon and tabDetail is selected
    ''' once and each tab control ends on its first page. Selecting pageDoc here also raises
    ''' tabList_SelectedPageChanged.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For j As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = j
            Next
        Next
    End Sub

    ''' <summary>
    ''' The order matters: Trans is fetched before List takes it, the grids are built before data
    ''' and lookups are loaded, and DataBind runs last, after the combos and the find bar exist.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridF()
        GridS()
        GridM()
        GridV()

        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        ComboLoad()
        FindBarLoad()
        DataBind()

        ' A zero width hides the row ID from view, but its TextChanged event still drives the
        ' detail reload when the bound record moves.
        txtMRowID.Width = 0
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F11
                SB_Form("SB")
        End Select
    End Sub

#Region "TextChanged"
    ''' <summary>
    ''' Acts only in the empty or browse states (iStatus 0 or 1) and only while the document page is
    ''' shown. While adding or editing, DetailLoad is not called, so the pending detail rows stay in
    ''' place.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then
            Exit Sub
        End If

        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub

        ' The re-ID button is enabled only for a saved document that is being browsed; with an
        ' empty list (iStatus 0) it stays off.
        btnAutoID.Enabled = iStatus = 1

        DetailLoad(False)
        LockControl()
    End Sub
#End Region

#Region "PageChanged"
    ''' <summary>
    ''' On the list page the grid filter applies only outside add and edit. On the document page the
    ''' filter is switched off, and the details are reloaded only in the browse or empty state.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                DetailLoad(False)
                LockControl()
        End Select
    End Sub
#End Region

#Region "Grid"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Runs whenever the grid's data source is replaced: 1 when the list has rows, otherwise 0.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' Switching to pageDoc raises SelectedPageChanged, which loads the details of the clicked
        ' row.
        tabList.SelectedTabPage = pageDoc
    End Sub
#End Region

#Region "FindBar"
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "SearchLook"
    ''' <summary>
    ''' Customer defaults are copied only while adding or editing, so moving between records in
    ''' browse mode never overwrites stored values. Address1 fills both the delivery and the invoice
    ''' address.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If

        cmbPaymentID.Text = slkObjectID.GetColumnValue("PaymentID", "")
        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtInvName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkObjectID.GetColumnValue("TaxCode", "")
        txtInvForm.Text = slkObjectID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkObjectID.GetColumnValue("InvSeri", "")

        ' The VAT box is inverted: an object flagged IsNoneVat clears chkIsNoneVat, and any other
        ' object takes the form default. For the "CPC" setup, chkIsNoneCost is set the opposite
        ' way.
        If CBool(slkObjectID.GetColumnValue("IsNoneVat", 0)) Then
            chkIsNoneVat.Checked = False
            If SetupAD.CZID.Equals("CPC") Then chkIsNoneCost.Checked = True
        Else
            chkIsNoneVat.Checked = DefaultOM.IsNoneVat
            If SetupAD.CZID.Equals("CPC") Then chkIsNoneCost.Checked = False
        End If

        ' The object's debt account is used only when no default debt account is configured.
        If DefaultOM.DebtAcctID1.Equals("") Then cmbDebtAcctID.Text = slkObjectID.GetColumnValue("DebtPayAcctID", "")
    End Sub

    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then
            Exit Sub
        End If

        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub
#End Region

#Region "ComboBox"
    ''' <summary>
    ''' These three combos run in every state and show the code's CodeName beside the code.
    ''' </summary>
    Private Sub cmbiData_TextChanged(sender As Object, e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(sender As Object, e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub
#End Region

#Region "CheckBox"
    ''' <summary>
    ''' Only edits made during add or edit mark the F items as changed.
    ''' </summary>
    Private Sub chkIsWrap_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsWrap.CheckedChanged
        If iStatus <= 1 Then Exit Sub

        List.IsChangeF = True
    End Sub
#End Region

#Region "Button"
    Private Sub btnWeigh_Click(sender As Object, e As EventArgs) Handles btnWeigh.Click
        MenuAllow.ParaFR.MRowID = txtMRowID.Text
        MenuAllow.ParaFR.Date1 = cldDocumentDate.DateTime

        ' ListEdit runs only when AP_Weigh returns a non-Nothing value.
        Dim sError = AP_Weigh(MenuAllow)
        If sError IsNot Nothing Then
            List.ListEdit()
        End If
    End Sub

    ''' <summary>
    ''' In browse mode this opens the re-ID dialog with the current document's keys and writes back
    ''' EntryID2 only on OK. In any other state it validates with BefSave(1) before SetAutoID(True).
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            Dim f As New AP_frmReID
            With f
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                ' CByte throws if the data combo text is not a number from 0 to 255.
                .DataID = CByte(cmbiData.Text)
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto

                If .ShowDialog = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If BefSave(1) = False Then Exit Sub

            SetAutoID(True)
        End If
    End Sub
#End Region

#Region "CalcF"
    ''' <summary>
    ''' AcceptChanges commits pending row states before recalculating. IsCalculating stays true for
    ''' the whole loop and is reset afterwards. Scrap and scale rows are skipped, and each other row
    ''' is recomputed from QtyUM1.
    ''' </summary>
    Private Sub btnCalcF_Click(sender As Object, e As EventArgs) Handles btnCalcF.Click
        If iStatus <= 1 Then
            Exit Sub
        End If

        List.ItemFData.AcceptChanges()
        CalcF.IsCalculating = True

        For Each r As DataRow In List.ItemFData.Rows
            If CBool(r("IsScrap")) Then
                Continue For
            End If

            If CBool(r("IsScale")) Then
                Continue For
            End If

            CalcF.CalcQty(r, "QtyUM1")
        Next

        CalcF.IsCalculating = False
        dgvItemF.UpdateSummary()
    End Sub
#End Region

#Region "CalcS"
    ''' <summary>
    ''' Scrap rows also live in ItemFData. This loop takes only those rows and uses CalcMS, then
    ''' refreshes the summary of the S grid instead of the F grid.
    ''' </summary>
    Private Sub btnCalcS_Click(sender As Object, e As EventArgs) Handles btnCalcS.Click
        If iStatus <= 1 Then
            Exit Sub
        End If

        List.ItemFData.AcceptChanges()
        CalcMS.IsCalculating = True

        For Each r As DataRow In List.ItemFData.Rows
            If Not r("IsScrap") Then
                Continue For
            End If

            CalcMS.CalcQty(r, "QtyUM1")
        Next

        CalcMS.IsCalculating = False
        dgvItemS.UpdateSummary()
    End Sub
#End Region

#Region "CalcM"
    ''' <summary>
    ''' Every M row is recomputed from QtyUM1, with no rows skipped.
    ''' </summary>
    Private Sub btnCalcM_Click(sender As Object, e As EventArgs) Handles btnCalcM.Click
        If iStatus <= 1 Then
            Exit Sub
        End If

        List.ItemMData.AcceptChanges()
        CalcMS.IsCalculating = True

        For Each r As DataRow In List.ItemMData.Rows
            CalcMS.CalcQty(r, "QtyUM1")
        Next

        CalcMS.IsCalculating = False
        dgvItemM.UpdateSummary()
    End Sub
#End Region

#Region "CustomButtonClick"
    ''' <summary>
    ''' The button's Tag picks the action. Task and the default entry-panel action need a browsed
    ''' document (iStatus 1), while UDS and Setup open in any state.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub

                Dim t As New AP_clsTasks
                With t
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtDocumentID.Text
                End With

                AP_ShowTaskPanel(t)

            Case "UDS"
                Dim f As New AP_frmDefaultStore
                With f
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With

            Case "Setup"
                Dim f As New MM_frmFrameworkMF
                With f
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()

                    ' The framework data is reloaded only when the setup dialog reports a change.
                    If .IsChanged Then
                        Frw.DataLoad()
                    End If
                End With
            Case Else
                If iStatus <> 1 Then Exit Sub

                Dim fp As New JS_ParaFR
                With fp
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text

                    ' A print session over the checked rows is built only on the list page when
                    ' more than one row is checked; otherwise the session stays empty.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With

                AP_ShowEntryPanel(fp, tabList)
        End Select
    End Sub
#End Region

#Region "ClickButton"
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False

        ' iStatus is set to 2 before ListAdd, so the TextChanged and EditValueChanged handlers
        ' raised by the new row already see add mode. That means the detail reload is skipped and
        ' the lookup defaults are copied.
        iStatus = 2
        List.ListAdd()

        cmbIEModeID.Text = DefaultOM.IEModeID2
        cmbExpAcctID.Text = DefaultOM.FeeAcctID
        slkJobID.Text = DefaultOM.JobID
        slkCostID.Text = DefaultOM.CostID

        chkIsNoneVat.Checked = DefaultOM.IsNoneVat

        ' The defaults are written into the controls first; BindWrite, DetailLoad and SetActionBar
        ' then run in that order.
        List.BindWrite()
        DetailLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The document ID is read before deletion because the alert needs it after the row is
        ' gone.
        Dim sDocumentID = txtDocumentID.Text

        If List.ListDel() = False Then Exit Sub

        ' The row is removed at the position saved before the delete, and AcceptChanges keeps it
        ' from staying as a pending deletion.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()

        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' The same index is kept when it still exists, so the next record moves up. For example,
        ' with 5 rows, deleting index 2 leaves 4 rows and the position stays at 2, while deleting
        ' index 4 gives 4 < 4 false and MoveLast lands on index 3.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If

        ' With no row left, no record change triggers a reload, so the details are cleared
        ' explicitly.
        If iStatus = 0 Then
            DetailLoad(False)
        End If

        JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", sDocumentID), "Thông báo . . .")
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then
            DetailLoad(False)
        End If

        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' When the transaction type is not IsApp, the current row's iApp is forced to 3 and
        ' BindRead refreshes the controls from it.
        List.ListEdit()
        iStatus = 3

        Dim c As DataRow
        c = List.ListPosition()

        If Not List.Trans.IsApp Then
            c.Item("iApp") = 3
            List.BindRead()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The print session combines the grid selection with the current MRowID.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Each gate exits without changing iStatus, so a failed save leaves the form in add or edit
    ''' mode. Item saves come before DetailLoad(True), and the error, over-quantity and balance
    ''' checks come after it.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub

        With List
            ' The new SessionID ties this save's List, IV and Dev calls together.
            .SessionID = JS_NewID()
            If .ItemFSave() = False Then Exit Sub
            If .ItemMSave() = False Then Exit Sub

            DetailLoad(True)

            If .ItemErrorsF() Then Exit Sub
            If .ItemErrorsM() Then Exit Sub
            If .IsOverMR() Then Exit Sub
        End With

        With IV
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            .iData = JS_IsNull(cmbiData.Text, 1)
            If .IsOverBal1() Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            ' Dev receives the current mode (2 for add, 3 for edit).
            .iSave = iStatus

            .MRowID = txtMRowID.Text
            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevWeigh = txtDevWeigh.Text
            .InvForm = txtInvForm.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text

            .InvDate = JS_IsNull(cldInvDate.EditValue, Today)
            .InvName = txtInvName.Text
            .InvAddr = txtInvAddr.Text
            .InvCode = txtInvCode.Text
            .InvBuyer = txtInvBuyer.Text
            .InvMode = txtInvMode.Text
            .InvRemark = txtInvRemark.Text

            If .DevSave() = False Then Exit Sub
        End With
        With List
            If .ListSave() = False Then Exit Sub

            ' Browse mode is restored only after ListSave succeeds. The background worker is
            ' started only when it is idle, so a save made while it runs does not queue another
            ' run.
            iStatus = 1

            .ListEdit()
            If Not bgrWorker.IsBusy Then bgrWorker.RunWorkerAsync()

            ' iMsg 1 shows the entry message panel, iMsg 2 exits, and any other value does nothing
            ' more.
            Select Case List.Trans.iMsg
                Case 1
                    Dim fp As New JS_ParaFR
                    With fp
                        .MenuID = MenuAllow.MenuID
                        .BranchID = JS_BranchID
                        .MRowID = txtMRowID.Text
                    End With

                    AP_ShowEntryMsg(fp, tabList)
                Case 2
                    Exit Sub
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Undoing an add removes the unsaved row at the current position and sets iStatus to 1 or 0
    ''' from the remaining count. Undoing an edit restores the row values with RejectChanges. The
    ''' details are reloaded in every case.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If Not List.ListCount < 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select

        DetailLoad(False)
    End Sub
#End Region

#Region "Status"
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' The list grid and the find bar follow CanClose, while the calc buttons and the delivery
        ' address take the opposite value.
        dgcList.Enabled = CanClose
        btnCalcF.Enabled = Not CanClose
        btnCalcS.Enabled = Not CanClose
        btnCalcM.Enabled = Not CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose

        LockControl()
        ' These checks run after LockControl, so the setup flags override whatever it enabled.
        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False
        If Not SetupIM.IsEntryTime Then cldEntryTime.Enabled = False

        ' The item grids are read-only unless iStatus is 2 or 3, and their filters and sorting are
        ' cleared on every status change. Only the V grid ties sorting to CanClose.
        With dgvItemF
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemS
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemM
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        With dgvItemV
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
            Case 2
                tabList.SelectedTabPage = pageDoc

                ' The document ID can be typed only when numbering is not automatic; otherwise
                ' focus goes to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc

                ' A document with chkIsHadOV checked keeps its object, data type, flags, F
                ' calculation, inherit and tool groups and invoice page locked. The ID is never
                ' editable in edit mode.
                If chkIsHadOV.Checked Then
                    slkObjectID.Enabled = False
                    cmbiData.Enabled = False
                    chkIsWrap.Enabled = False
                    chkIsNoneVat.Enabled = False
                    chkIsHadOV.Enabled = False
                    chkIsNoneCost.Enabled = False
                    btnCalcF.Enabled = False
                    grbInherits.Enabled = False
                    grbTool.Enabled = False
                    pageInv.Enabled = False
                Else
                    grbInherits.Enabled = True
                    grbTool.Enabled = True
                    pageInv.Enabled = True
                End If

                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub
#End Region

#Region "MenuClick"
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

#Region "Copy"
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        ' Ctrl+N in the action bar acts as Copy.
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub

    ''' <summary>
    ''' Copy works only from browse mode. The page is switched while iStatus is still 1, so the
    ''' source document's details load before add mode starts. M rows are dropped, and F rows are
    ''' kept with an empty RowID and an iLocked of 0.
    ''' </summary>
    Private Sub Copy()
        If iStatus <> 1 Then Exit Sub

        tabList.SelectedTabPage = pageDoc
        iStatus = 2
        List.ListCopy()

        List.ItemMData.Rows.Clear()

        For i As Integer = 0 To List.ItemFData.Rows.Count - 1
            With List.ItemFData.Rows(i)
                .Item("RowID") = ""
                .Item("iLocked") = 0
                .EndEdit()
            End With
        Next
    End Sub
#End Region
#End Region

#Region "CustomHeaderButtonClick"
    Private Sub tabCommon_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabCommon.CustomHeaderButtonClick
        ' Each header button passes its Tag straight to SB_Form.
        SB_Form(e.Button.Tag)
    End Sub
#End Region
End Class
