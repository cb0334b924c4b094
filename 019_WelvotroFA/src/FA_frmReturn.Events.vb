' Handles the events of a document entry form that keeps header fields in a shared List object and
' asset detail rows in the dgvDetail grid. The form-level iStatus field sets the mode: 0 means the
' list is empty, 1 is browsing, 2 is adding and 3 is editing. Most handlers do nothing unless
' iStatus is above 1. Amount changes go through the shared Calc object, using the currency and
' rate from the header. Saving runs in a fixed order: BefSave validation, then Dev.DataSave, then
' List.DetailSave, then List.ListSave, all under one SessionID.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AD
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports DevExpress.Utils

Partial Public Class FA_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region " Private Property "


#End Region

#Region " Datagrid DetailData Events "

    ''' <summary>
    ''' Runs only in add or edit mode. An AssetID change copies the asset's attributes from the
    ''' lookup's data-source row into the detail row. A change to any listed amount, quantity,
    ''' discount, VAT, tax or Ecs column recalculates the row through Calc.CalcAmt, passing the
    ''' changed column name.
    ''' </summary>
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        If iStatus <= 1 Then Return

        Dim dr As DataRow = dgvDetail.GetDataRow(e.RowHandle)

        Select Case e.Column.Name
            Case "AssetID"
                ' Copies values only when the column editor is a JS_ComboX, and only when the
                ' entered key matches a row in its data source. Otherwise the detail row is left
                ' untouched.
                Dim lk As JS_ComboX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If lk Is Nothing Then Exit Sub

                Dim sKey As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                Dim dtv As Object = lk.GetDataSourceRowByKeyValue(sKey)
                If dtv Is Nothing Then Exit Sub

                With dr
                    .Item("CardID") = dtv.Item("CardID")
                    ' The lookup's AssetName1 column feeds the detail's AssetName column; the
                    ' other four fields keep the same name on both sides.
                    .Item("AssetName") = dtv.Item("AssetName1")
                    .Item("DepDate") = dtv.Item("DepDate")
                    .Item("FaAcctID") = dtv.Item("FaAcctID")
                    .Item("DepAcctID") = dtv.Item("DepAcctID")
                End With

                DetailAddRow()
            Case "InvQty", "CostUnit", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat", "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs"
                ' Any runtime error in the calculation jumps to L0. On the normal path, execution
                ' also falls through to L0, where Err.Number is 0, so no message appears and
                ' IsCalculating is still reset.
                On Error GoTo L0
                ' IsCalculating blocks re-entry: a call that arrives while a calculation is in
                ' progress exits at once instead of starting a second CalcAmt on the row.
                If Calc.IsCalculating Then Exit Sub
                Calc.IsCalculating = True
                ' Currency and rate are read fresh from the header controls before every
                ' calculation, so a header change takes effect on the next edited cell.
                Calc.OrglCalc.OrglID = cmbOrglID.Text
                Calc.OrglCalc.OrglRate = nudOrglRate.Value
                Calc.CalcAmt(dr, e.Column.Name)
                DetailAddRow()
                dgvDetail.UpdateSummary()
L0:
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                Calc.IsCalculating = False
        End Select

    End Sub

    Private Sub dgvDetail_RowCopied(sender As Object, e As EventArgs) Handles dgvDetail.RowCopied
        ' Blanks RowID on the copied row, so the copy does not carry the identifier of the row it
        ' came from.
        Dim dr As DataRow = TryCast(sender, DataRow)
        dr.Item("RowID") = ""
    End Sub

    Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        ' Focus changes made while the mouse is moving do not trigger DetailAddRow.
        If dgvDetail.MouseMoving Then Return
        DetailAddRow()
    End Sub

    ''' <summary>
    ''' A click on an empty detail grid in add or edit mode first validates the header with
    ''' BefSave(1). The first detail row is added only if that check passes.
    ''' </summary>
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        If iStatus <= 1 Then Return
        If dgvDetail.RowCount > 0 Then Return
        If Not BefSave(1) Then Return
        DetailAddRow()
    End Sub

#End Region

#Region " Form Events "

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of tabList, tabCommon and tabDetail once, from the last index down to 0,
    ''' so each tab control ends on its first page. The flyout panel is then opened and closed once.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For iTpa As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = iTpa

            For iTpm As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = iTpm
            Next

            For iTpp As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = iTpp
            Next
        Next

        FlyoutPanel.ShowPopup()
        FlyoutPanel.HidePopup()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set AP Trans
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        ' Load Data
        EntryBarLoad()
        GriList()
        GridItem()
        ComboLoad()
        FindBarLoad()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' A width of 0 hides the row-ID box while keeping it on the form, so its TextChanged
        ' handler still runs.
        txtMRowID.Width = 0
    End Sub

#End Region

#Region " Entry Events "

    ''' <summary>
    ''' In browse mode on the document page, a new MRowID reloads the detail rows. btnAutoID is
    ''' enabled only in browse mode and when the branch's IsEdit column is true.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not tabList.SelectedTabPage Is pageDoc Then Return
        btnAutoID.Enabled = (iStatus = 1) AndAlso cmbBranchID.GetColumnValue("IsEdit")
        DetailLoad()
    End Sub

    ''' <summary>
    ''' In add or edit mode, the debt date follows every change to the document date.
    ''' </summary>
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Exit Sub
        cldDebtDate.DateTime = cldDocumentDate.DateTime
    End Sub

#End Region

#Region " Multi Page Events "

    ''' <summary>
    ''' The list filter stays active only while browsing. Opening the document page reloads details
    ''' only in browse mode, so rows being added or edited are not replaced.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad()
        End Select
    End Sub

#End Region

#Region " GridView Events "

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Mode is 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

#End Region

#Region " FindBar Event "

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

#End Region

#Region " Entry Events "

    ''' <summary>
    ''' The name box is refreshed in every mode, but the List fields are written only in add or
    ''' edit. The selected object also becomes the DebtObjID.
    ''' </summary>
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")

        If iStatus <= 1 Then Exit Sub
        List.ListSet("ObjectID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("DebtObjID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("DevAddr", cmbObjectID.GetColumnValue("Address1"))
        List.ListSet("CusNationID", cmbObjectID.GetColumnValue("NationID"))
    End Sub

    ''' <summary>
    ''' In add or edit mode, copies payment terms, currency, invoice name, address, tax code and
    ''' debt account from the selected debt object. IsImport is taken from its IsOversea column.
    ''' </summary>
    Private Sub cmbDebtObjID_TextChanged(sender As Object, e As EventArgs) Handles cmbDebtObjID.TextChanged
        txtDebtObjName.Text = cmbDebtObjID.GetColumnValue("ObjectName1")

        If iStatus <= 1 Then Exit Sub
        List.ListSet("DebtObjID", cmbDebtObjID.GetColumnValue("ObjectID"))
        List.ListSet("PaymentID", cmbDebtObjID.GetColumnValue("PaymentID"))
        List.ListSet("OrglID", cmbDebtObjID.GetColumnValue("OrglID"))
        List.ListSet("InvName", cmbDebtObjID.GetColumnValue("ObjectName1"))
        List.ListSet("InvAddr", cmbDebtObjID.GetColumnValue("Address1"))
        List.ListSet("InvCode", cmbDebtObjID.GetColumnValue("TaxCode"))
        List.ListSet("DebtAcctID", cmbDebtObjID.GetColumnValue("DebtPayAcctID"))
        List.ListSet("IsImport", cmbDebtObjID.GetColumnValue("IsOversea"))
    End Sub

    Private Sub cmbDevTruckID_TextChanged(sender As Object, e As EventArgs) Handles cmbDevTruckID.TextChanged
        If iStatus <= 1 Then Exit Sub
        List.ListSet("DevTruckID", cmbDevTruckID.GetColumnValue("TruckID"))
        List.ListSet("DevDriver", cmbDevTruckID.GetColumnValue("Driver"))
    End Sub

    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate box is disabled for "VND", and for other currencies it is enabled only while
        ' CanClose is false.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub
        List.ListSet("OrglID", cmbOrglID.GetColumnValue("ForgID"))
        List.ListSet("OrglRate", cmbOrglID.GetColumnValue("FixedRate"))
    End Sub

    Private Sub cmbStaffID_TextChanged(sender As Object, e As EventArgs) Handles cmbStaffID.TextChanged
        txtStaffName.Text = cmbStaffID.GetColumnValue("ObjectName1")
    End Sub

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

#Region " Button Click "

    ''' <summary>
    ''' In browse mode, opens AP_frmReID with the current document's IDs and the ID box's maximum
    ''' length, and writes the new ID back only when the dialog returns OK. In add or edit mode, the
    ''' header must pass BefSave(1) before SetAutoID runs.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog() = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID()
        End If
    End Sub

    ''' <summary>
    ''' Runs only in add or edit mode. It commits pending detail changes, then recalculates every
    ''' detail row from OrglAmt using the current currency and rate. The flag is raised around each
    ''' call so that grid change events started by the recalculation exit early.
    ''' </summary>
    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub
        List.DetailData.AcceptChanges()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For Each dr0 As DataRow In List.DetailData.Rows
            Calc.IsCalculating = True
            Calc.CalcAmt(dr0, "OrglAmt")
            Calc.IsCalculating = False
        Next
    End Sub

#End Region

#Region " CustomButtonClick "

    ''' <summary>
    ''' Works only in browse mode. A "Task" button opens the task panel for the current document.
    ''' Any other button toggles the flyout, and opening it loads EntryBar for the current branch
    ''' and MRowID.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        If iStatus <> 1 Then Exit Sub
        Dim sTag As Object = e.Button.Properties.Tag

        If sTag = "Task" Then
            Dim clsTask As New AP_clsTasks
            With clsTask
                .MenuID = MenuAllow.MenuID
                .MRowID = txtMRowID.Text
                .EntryID = txtDocumentID.Text
            End With

            Func.AP_ShowTaskPanel(clsTask)
            Return
        End If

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
    End Sub

#End Region

#Region " ActionBar Events "

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd(True)
        DetailLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A sender tagged "Deny" cancels the delete. After ListDel succeeds, the row is removed at the
    ''' old position, and focus stays on that index or moves to the last row. For example, deleting
    ''' index 2 of 3 rows leaves 2 rows, so MoveLast selects index 1. Details are reloaded here only
    ''' when the list becomes empty.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If

            If iStatus = 0 Then DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' A "Deny" tag cancels. Otherwise the form enters edit mode, and when the transaction's IsApp
    ''' is false the current row's iApp is set to 3.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        iStatus = 3
        List.ListEdit()
        DetailLoad()
        Dim drv As DataRow = List.ListPosition

        With drv
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    ''' <summary>
    ''' The current MRowID is passed when at most one list row is selected or the document page is
    ''' open. Otherwise it stays empty and only the grid goes to Func.ListPrt.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim sMRowID As String = ""
        If dgvList.GetSelectedRows.Count <= 1 Then sMRowID = txtMRowID.Text
        If tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then sMRowID = txtMRowID.Text

        List.SessionID = Func.ListPrt(MenuAllow.MenuID, dgvList, sMRowID)
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Each step stops the chain when it fails. Dev gets a new SessionID that List then reuses, so
    ''' delivery data, details and master are saved under the same session. Only a successful
    ''' ListSave returns the form to browse mode.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub

        With Dev
            .SessionID = JS_NewID()
            .MRowID = txtMRowID.Text
            .TransID = MenuAllow.MenuID
            .DevTruckID = cmbDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevMobile = txtDevMobile.Text
            .InvForm = txtInvForm.Text
            .InvSeri = txtInvSeri.Text
            .InvNo = txtInvNo.Text
            .InvDate = cldInvDate.EditValue
            .InvName = txtInvName.Text
            .InvAddr = txtInvAddr.Text
            .InvCode = txtInvCode.Text
            .InvBuyer = txtInvBuyer.Text
            .InvMode = txtInvMode.Text
            .InvRemark = txtInvRemark.Text
            .CusNo = txtCusNo.Text
            .CusDate = cldCusDate.EditValue
            .CusNationID = cmbCusNationID.Text
            .CusText = txtCusText.Text
            .CusItem = txtCusItem.Text
            .CusTruck = txtCusTruck.Text

            .iSave = iStatus
            If Not .DataSave() Then Exit Sub
        End With

        With List
            .SessionID = Dev.SessionID

            If Not .DetailSave Then Exit Sub

            If .ListSave Then
                iStatus = 1
                DetailLoad()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Undoing an add removes the unsaved row. The count still includes that row, so more than 1
    ''' means other documents remain. Undoing an edit rejects the list changes. If the position does
    ''' not change afterwards, details are reloaded explicitly.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2  'Add
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If

                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3  'Edit
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    ''' <summary>
    ''' Resets the form for the new mode. Errors and popups are cleared, and controls are enabled by
    ''' CanClose. The detail grid is read-only unless adding or editing, and its filter and sort are
    ''' cleared before the mode-specific focus is set below.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        dgcList.Enabled = CanClose
        txtDevAddr.Enabled = Not CanClose
        JS_FindBar1.Enabled = CanClose
        btnRate.Enabled = Not CanClose
        btnAutoID.Enabled = False
        If Not SetupAP.IsDual Then cmbiData.Enabled = False
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvDetail
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1  ' Common
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2  ' Add
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' In add mode, the document ID can be typed only when the transaction does not
                ' auto-number. Focus goes to the first editable field.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then
                    txtDocumentID.Focus()
                Else
                    cldDocumentDate.Focus()
                End If
            Case 3  'Edit
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

#End Region

#Region " Menu Click "

    ''' <summary>
    ''' Copy works only in browse mode. After ListCopy, every detail row's RowID is blanked and
    ''' committed with EndEdit, so the copied rows carry no RowID from the source.
    ''' </summary>
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"     'Copy
                If iStatus <> 1 Then Exit Sub
                tabList.SelectedTabPage = pageDoc
                iStatus = 2
                List.ListCopy()
                For iRow As Integer = 0 To List.DetailData.Rows.Count - 1
                    List.DetailData.Rows(iRow).Item("RowID") = ""
                    List.DetailData.Rows(iRow).EndEdit()
                Next
        End Select
    End Sub

#End Region

End Class
