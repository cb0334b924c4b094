' Runs a master/detail document entry form: a list grid of documents, a document page with header
' fields, and a detail grid of asset lines whose amounts are recalculated as they are edited. The
' iStatus field gates most handlers. Add and Copy set it to 2, Edit sets it to 3, and 1 or 0 means
' browsing a list with or without rows; header combos write into the current List row only above
' 1. Detail edits go through Calc, whose IsCalculating flag keeps one recalculation from starting
' inside another. Saving runs BefSave, then Dev.DataSave, List.DetailSave and List.ListSave, and
' each failure stops the steps after it.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Welvotro.AP

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR
Imports Welvotro.AD
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid

Partial Public Class FA_frmLiquidation
    Inherits JS_Form
#Region "Detail"
    '------------- DETAIL -----------------
    Private Sub dgvDetail_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvDetail.CellValueChanged
        ' Detail changes are ignored while browsing, so values loaded into the grid never trigger
        ' lookups or recalculation.
        If iStatus <= 1 Then Exit Sub

        Dim objRow As DataRow = dgvDetail.GetDataRow(e.RowHandle)
        ' Option Compare Text makes this Select Case, and the one below, match column names
        ' without regard to case.
        Select Case e.Column.Name
            Case "AssetID"
                Dim objCmbX As JS_ComboX
                ' The asset lookup needs the column editor to be a JS_ComboX; if it is not,
                ' control jumps to NextMove, which also clears Calc.IsCalculating.
                objCmbX = TryCast(dgvDetail.Columns(e.Column.Name).ColumnEdit, JS_ComboX)
                If objCmbX Is Nothing Then GoTo NextMove

                Dim strValueKey As String = Convert.ToString(dgvDetail.GetRowCellValue(e.RowHandle, e.Column.Name))
                ' The entered key is resolved to the combo's data source row. RowDr is typed
                ' Object, so the Item calls below are late-bound, and an unknown key skips the
                ' copy.
                Dim RowDr As Object = objCmbX.GetDataSourceRowByKeyValue(strValueKey)
                If RowDr Is Nothing Then GoTo NextMove

                Select Case e.Column.Name
                    Case "AssetID"
                        With objRow
                            ' The card, name, depreciation date and both account IDs come from the
                            ' chosen asset's source row; the name is read from its AssetName1
                            ' column.
                            .Item("CardID") = RowDr.Item("CardID")
                            .Item("AssetName") = RowDr.Item("AssetName1")
                            .Item("DepDate") = RowDr.Item("DepDate")
                            .Item("FaAcctID") = RowDr.Item("FaAcctID")
                            .Item("DepAcctID") = RowDr.Item("DepAcctID")
                        End With
                        Call DetailAddRow()
                End Select
            ' Any change to quantity, price, amount, discount or VAT columns recalculates the row,
            ' and the changed column's name is passed to CalcAmt.
            Case "InvQty", "SellUnit", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis", "VatID", "OrglAmtVat", "BaseAmtVat"
                'Nếu có sửa đối Hệ thống phải tính toán lại
                On Error GoTo CalcError
                ' A change event arriving while a calculation is running leaves here at once,
                ' without reaching NextMove, so the flag stays set for the outer call to clear.
                If Calc.IsCalculating = True Then Exit Sub

                Calc.IsCalculating = True
                ' The header currency and rate are copied into Calc before every calculation, so
                ' CalcAmt always sees the current header values.
                Calc.OrglCalc.OrglID = cmbOrglID.Text
                Calc.OrglCalc.OrglRate = nudOrglRate.Value
                Calc.CalcAmt(objRow, e.Column.Name)
                Call DetailAddRow()

                'Cập nhật Foter
                dgvDetail.UpdateSummary()
                ' The success path skips the message box but still passes through NextMove to
                ' clear the flag.
                GoTo NextMove
CalcError:
                ' Any runtime error raised after On Error lands here; the description is shown,
                ' and execution then falls through to reset the flag.
                XtraMessageBox.Show(Err.Description)
' Both branches reach this label, and the AssetID branch and the error handler lead here too. The flag is cleared on
' every path that passed the guard.
NextMove:
                Calc.IsCalculating = False
        End Select
    End Sub
    Private Sub dgvDetail_RowCopied(sender As System.Object, e As System.EventArgs) Handles dgvDetail.RowCopied
        ' The duplicated row gets an empty RowID so it does not carry the source row's identifier;
        ' the Copy menu makes the same reset on every detail row.
        Dim RowCopy As DataRow = TryCast(sender, DataRow)
        RowCopy.Item("RowID") = ""
    End Sub
    Private Sub dgvDetail_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles dgvDetail.FocusedRowChanged
        ' Focus changes that happen while the mouse is moving are skipped; every other focus
        ' change runs DetailAddRow.
        If dgvDetail.MouseMoving = True Then Exit Sub
        Call DetailAddRow()
    End Sub
    Private Sub dgvDetail_Click(sender As Object, e As EventArgs) Handles dgvDetail.Click
        ' Clicking an empty detail grid during add or edit starts the first line, but only after
        ' BefSave(1) passes.
        If iStatus <= 1 OrElse dgvDetail.RowCount > 0 Then Exit Sub
        If BefSave(1) = False Then Exit Sub

        Call DetailAddRow()
    End Sub
#End Region

#Region "Main"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' This runs on every activation of the form, not only the first.
        Call Thrilldown()
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab control is stepped through its pages from last to first, so every page is
        ' selected once. The loops end at index 0, so with three pages the selection goes 2, 1, 0
        ' and the first page is left showing.
        For index As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = index
            For index1 As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = index1
            Next

            For index2 As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = index2
            Next
        Next

        ' The flyout is opened once and closed at once, so the form starts with it hidden.
        Call FlyoutPanel.ShowPopup()
        Call FlyoutPanel.HidePopup()
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Transaction settings are fetched for this menu and handed to List before anything else,
        ' because later handlers read List.Trans.IsApp and List.Trans.IsAuto.
        Call JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        Call EntryBarLoad()
        Call GridList()
        Call GridDetail()
        Call ComboLoad()
        Call FindBarLoad()
        Call DataBind()
        Call JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' The document row ID box is kept at zero width, yet its TextChanged handler still reloads
        ' details while browsing.
        txtMRowID.Width = 0
    End Sub
#End Region

#Region "List"
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        ' The handler acts only while browsing with the document page open. Renumbering is enabled
        ' only at status 1 when the branch's IsEdit column allows it.
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage IsNot pageDoc Then Exit Sub

        btnAutoID.Enabled = (iStatus = 1) AndAlso cmbBranchID.GetColumnValue("IsEdit")
        Call DetailLoad()
    End Sub
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Exit Sub

        ' In add or edit mode, a new document date is copied to the debt date, which can then be
        ' changed on its own.
        cldDebtDate.DateTime = cldDocumentDate.DateTime
    End Sub

    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' On the list page the active filter is on only while browsing; opening the
                ' document page turns it off and, while browsing, reloads the details.
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                Call DetailLoad()
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Any data source change resets the status to 1 if the list has rows, otherwise 0; this
        ' also overrides an add or edit status of 2 or 3.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Common"
    Private Sub cmbObjectID_TextChanged(sender As Object, e As EventArgs) Handles cmbObjectID.TextChanged
        ' The name box follows the combo in every mode. In add or edit mode, choosing the object
        ' also overwrites DebtObjID, the delivery address and the customs nation.
        txtObjectName.Text = cmbObjectID.GetColumnValue("ObjectName1")
        If iStatus <= 1 Then Exit Sub

        List.ListSet("ObjectID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("DebtObjID", cmbObjectID.GetColumnValue("ObjectID"))
        List.ListSet("DevAddr", cmbObjectID.GetColumnValue("Address1"))
        List.ListSet("CusNationID", cmbObjectID.GetColumnValue("NationID"))
    End Sub
    Private Sub cmbDebtObjID_TextChanged(sender As Object, e As EventArgs) Handles cmbDebtObjID.TextChanged
        txtDebtObjName.Text = cmbDebtObjID.GetColumnValue("ObjectName1")
        If iStatus <= 1 Then Exit Sub

        ' The debt object supplies the payment terms, currency, invoice name, address and tax
        ' code, and the debt account. This OrglID write replaces the one set from the currency
        ' combo.
        List.ListSet("DebtObjID", cmbDebtObjID.GetColumnValue("ObjectID"))
        List.ListSet("PaymentID", cmbDebtObjID.GetColumnValue("PaymentID"))

        List.ListSet("OrglID", cmbDebtObjID.GetColumnValue("OrglID"))
        List.ListSet("InvName", cmbDebtObjID.GetColumnValue("ObjectName1"))
        List.ListSet("InvAddr", cmbDebtObjID.GetColumnValue("Address1"))
        List.ListSet("InvCode", cmbDebtObjID.GetColumnValue("TaxCode"))

        List.ListSet("DebtAcctID", cmbDebtObjID.GetColumnValue("DebtRecAcctID"))
    End Sub
    Private Sub cmbDevTruckID_TextChanged(sender As Object, e As EventArgs) Handles cmbDevTruckID.TextChanged
        If iStatus <= 1 Then Exit Sub

        List.ListSet("DevTruckID", cmbDevTruckID.GetColumnValue("TruckID"))
        List.ListSet("DevDriver", cmbDevTruckID.GetColumnValue("Driver"))
    End Sub
    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        ' The rate editor is enabled only when CanClose is False and the code is not VND.
        ' String.Equals is ordinal, so this test is case-sensitive even under Option Compare Text.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub

        ' Each currency change in add or edit mode resets the stored rate to that currency's
        ' FixedRate.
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
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        ' At status 1 the button opens the renumber dialog for the saved document and shows the
        ' returned EntryID2 on OK. At any other status it validates with BefSave(1) and then
        ' generates an ID with SetAutoID.
        If iStatus = 1 Then
            Dim objfrm As New AP_frmReID
            With objfrm
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .EntryID1 = txtDocumentID.Text
                .MaxLen = txtDocumentID.Properties.MaxLength
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            Call SetAutoID()
        End If
    End Sub
    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub

        ' Pending detail edits are committed first. Every row is then recalculated from OrglAmt
        ' with the header currency and rate, and the flag is set and cleared around each row.
        List.DetailData.AcceptChanges()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value

        For Each objRow As DataRow In List.DetailData.Rows
            Calc.IsCalculating = True
            Calc.CalcAmt(objRow, "OrglAmt")
            Calc.IsCalculating = False
        Next
    End Sub

    Private Sub CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles JS_GroupControl1.CustomButtonClick
        ' Group buttons respond only while browsing. The Task tag opens the task panel for this
        ' document; any other tag toggles the flyout and loads its entry bar data for the current
        ' branch and document when it opens.
        If iStatus = 1 Then
            Select Case e.Button.Properties.Tag
                Case "Task"
                    Dim TaskCall As New AP_clsTasks
                    With TaskCall
                        .MenuID = MenuAllow.MenuID
                        .MRowID = txtMRowID.Text
                        .EntryID = txtDocumentID.Text
                    End With
                    AP_ShowTaskPanel(TaskCall)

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
        End If
    End Sub
#End Region

#Region "ButtonBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off and iStatus is set to 2 before ListAdd and DetailLoad, so any
        ' change handlers those calls raise already see add mode.
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        Call List.ListAdd(False)
        Call DetailLoad()
        Call SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        Call SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' After a successful delete, the old position is restored if it still exists. For example,
        ' deleting position 4 of 5 rows leaves 4 rows; 4 < 4 is false, so it moves to the last
        ' row, 3.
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
            If iStatus = 0 Then Call DetailLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        Call SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()

        Dim dtrList As DataRow = List.ListPosition
        ' A document whose iInvoiced is 1 cannot be edited: a message is set on the action bar and
        ' iStatus stays unchanged, although ListEdit has already run.
        If dtrList("iInvoiced") = 1 Then
            JS_ActionBar1.MsgSet = "Chứng từ đã phát hành Hóa đơn điện tử"
            Exit Sub
        End If
        ' Details are loaded before iStatus becomes 3, so the change handlers guarded by the
        ' status do not act during the load.
        Call DetailLoad()

        iStatus = 3
        With dtrList
            'Nếu là duyệt gián tiếp thì Trạng thái Chứng từ được phép sửa
            If List.Trans.IsApp = False Then
                .Item("iApp") = 3
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim strMRowID As String = ""
        ' With several list rows selected, an ID is passed only from the document page; otherwise
        ' it stays empty and ListPrt works from dgvList. With one row or none, the current
        ' document ID is always passed.
        If dgvList.GetSelectedRows.Count > 1 Then
            If tabList.SelectedTabPage.Name.Equals(pageDoc.Name) Then strMRowID = txtMRowID.Text
        Else
            strMRowID = txtMRowID.Text
        End If

        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, strMRowID)
        Call List.ListPrint()
    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        Call SetActionBar()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        'Kiểm tra hợp lệ
        If BefSave(0) = False Then Exit Sub
        With Dev
            ' A fresh session ID is created for each save and reused by List below, so the Dev,
            ' detail and list saves share one session.
            .SessionID = JS_NewID()
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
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

            ' iSave carries the current status, 2 for add or 3 for edit.
            .iSave = iStatus
            'Nếu cập nhật Dev thành công thì cập nhật List
            If .DataSave = False Then Exit Sub
        End With

        With List
            .SessionID = Dev.SessionID
            'Nếu cập nhật Detail không thành công thì không cập nhật List
            If .DetailSave = False Then Exit Sub

            ' The form returns to browsing and reloads only when the list save succeeds; any
            ' failed step leaves the entered data in add or edit mode.
            If .ListSave Then
                iStatus = 1
                Call DetailLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the new row. ListCount still counts that row, so undoing
                ' the only row (count 1) gives status 0. Undoing an edit rejects all list changes.
                iStatus = IIf(List.ListCount > 1, 1, 0)
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select

        ' If the position already equals the old one, details are reloaded directly; otherwise
        ' only the position is restored.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then Call DetailLoad() Else List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Each status change resets the form's controls. Most edit controls are enabled only when
        ' CanClose is False, while the list grid and find bar need it True. The invoice series,
        ' number and date follow the invoice form field, which is also locked when
        ' SetupAP.iInvVatE is 1.
        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        FlyoutPanel.HidePopup()
        dgcList.Enabled = CanClose
        If SetupAP.IsDual = False Then cmbiData.Enabled = False
        txtDevAddr.Enabled = Not CanClose

        JS_FindBar1.Enabled = CanClose
        btnRate.Enabled = Not CanClose
        btnAutoID.Enabled = False
        txtInvForm.Enabled = Not CanClose AndAlso SetupAP.iInvVatE <> 1
        txtInvSeri.Enabled = txtInvForm.Enabled
        txtInvNo.Enabled = txtInvForm.Enabled
        cldInvDate.Enabled = txtInvForm.Enabled
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)

        With dgvDetail
            ' The detail grid is writable only above status 1. Its filters and sorting are cleared
            ' on every status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit")
            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' In add mode the document ID is editable unless the transaction auto-numbers, and
                ' focus goes to the ID or, if it is locked, to the date.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()
        End Select
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' Copy works only while browsing: it duplicates the current document in add mode,
                ' then clears RowID and iLocked on each detail row. EndEdit commits each row's
                ' changes.
                If iStatus <> 1 Then Exit Sub
                tabList.SelectedTabPage = pageDoc
                iStatus = 2
                List.DataCopy()
                For iDetail As Integer = 0 To List.DetailData.Rows.Count - 1
                    With List.DetailData.Rows(iDetail)
                        .Item("RowID") = ""
                        .Item("iLocked") = 0
                        .EndEdit()
                    End With
                Next
        End Select
    End Sub
#End Region


End Class
