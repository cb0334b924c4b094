' Drives the purchase-invoice form's event handling and its action-bar workflow. The shared field
' iStatus sets how handlers behave: 0 means the list is empty, 1 means a saved record is shown, 2
' means a record is being added and 3 means one is being edited. Most change handlers return early
' unless iStatus is above 1, so data binding during navigation does not overwrite stored values.
' Save pushes the delivery, invoice and customs fields through Dev first, then the lines and
' header through List under Dev's session ID. Option Compare Text makes Select Case on names
' case-insensitive, but String.Equals calls stay case-sensitive.
Option Compare Text

Imports Welvotro.AP.AP_Shared

Imports Welvotro.AP


Imports DevExpress.XtraPivotGrid

Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.Web
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Partial Public Class PM_frmInvoice
    Inherits JS_Form
    ''' <summary>
    ''' Returns True unless a check fails, because the result is set to True up front. AcceptChanges
    ''' runs before the totals are read, so the grid summaries reflect committed rows. For VND the
    ''' two pre-VAT totals must match exactly. For any other currency, original times rate may
    ''' differ from base by at most 1000. For example, 100 at rate 23000 gives 2,300,000, so a base
    ''' of 2,300,500 passes and 2,301,500 fails.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        IsCheckItem = True
        dgvItem.ErrorReset()
        List.ItemData.AcceptChanges()

        Dim mOrglAmt As Decimal = dgvItem.Columns("OrglAmtBefVat").SummaryItem.SummaryValue
        Dim mBaseAmt As Decimal = dgvItem.Columns("BaseAmtBefVat").SummaryItem.SummaryValue

        If cmbOrglID.Text.Equals("VND") AndAlso mOrglAmt <> mBaseAmt Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        If Not cmbOrglID.Text.Equals("VND") AndAlso Math.Abs(mOrglAmt * nudOrglRate.Value - mBaseAmt) > 1000 Then
            JS_ErrorPro.SetError(nudOrglRate, "Anh/chị cần kiểm tra, và nhấn tính lại tiền HT.")
            Return False
        End If

        ' Each row's old errors are cleared before its checks run, so a row that has been
        ' corrected loses its marks. Any column that gets an error is made visible, so the mark
        ' can be seen even if the user hid that column.
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()
                If .Rows(i)("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("VatID").Visible = True
                End If

                If .Rows(i)("CostUM") < 0 Then
                    .Rows(i).SetColumnError("CostUM", "Cấm nhập Đơn giá âm (<0)")
                    dgvItem.Columns("CostUM").Visible = True
                End If

                ' The day difference is PIDate minus the document date. With a document date of
                ' the 1st, a PIDate of the 5th gives 4, which fails when iEarlyPVI is 3.
                If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, CDate(.Rows(i)("PIDate"))) > SetupPM.iEarlyPVI Then
                    .Rows(i).SetColumnError("PIDate", "Ngày nhận hóa đơn chỉ được trước ngày nhận hàng tối đa: " + SetupPM.iEarlyPVI.ToString + " ngày.")
                    dgvItem.Columns("PIDate").Visible = True
                End If
                If Not SetupPM.IsMonPVI Then
                    ' DateDiff by month counts calendar-month boundaries, so the 31st of one month
                    ' and the 1st of the next differ by 1 and fail.
                    If DateDiff(DateInterval.Month, cldDocumentDate.DateTime, CDate(.Rows(i)("PIDate"))) <> 0 Then
                        .Rows(i).SetColumnError("PIDate", "Ngày hạch toán hóa đơn và ngày nhận hàng phải cùng tháng.")
                        dgvItem.Columns("PIDate").Visible = True
                    End If
                End If

                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next
        End With

        ' Column errors set in the loop make the table report errors. If there are none, the True
        ' set at the start is returned.
        If List.ItemData.HasErrors() Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' Recalculates a line only while adding or editing, and only for the amount, rate and VAT
    ''' columns listed.
    ''' </summary>
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        If iStatus <= 1 Then Return

        Dim r As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If r Is Nothing Then Return

        Select Case e.Column.Name
            Case "CostUM", "OrglAmt", "BaseAmt", "PercentDis", "OrglAmtDis", "BaseAmtDis",
                "OrglAmtTax", "BaseAmtTax", "OrglAmtEcs", "BaseAmtEcs", "VatID", "OrglAmtVat", "BaseAmtVat"
                On Error GoTo L0
                ' If a calculation is already running, this exits without touching the flag,
                ' because the running calculation still owns it. This also stops nested
                ' recalculation when the handler is triggered during CalcAmt.
                If Calc.IsCalculating Then Exit Sub
                Calc.IsCalculating = True

                Calc.OrglCalc.OrglID = cmbOrglID.Text
                Calc.OrglCalc.OrglRate = nudOrglRate.Value
                Calc.CalcAmt(r, e.Column.Name)

' Normal flow also falls through to this label with Err.Number at 0. Either way IsCalculating is
' reset, so a failed calculation cannot leave later edits blocked.
L0:
                If Err.Number <> 0 Then
                    XtraMessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Err.Clear()
                End If
                Calc.IsCalculating = False
        End Select

    End Sub

    ''' <summary>
    ''' Opens the remark dialog on the focused cell's current text. On OK, the text is written both
    ''' to the grid's focused value and to the underlying DataRow.
    ''' </summary>
    Private Sub dgvItem_ButtonEditClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles dgvItem.ButtonEditClick
        Dim row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        If row Is Nothing Then Return
        With New AP_Remark
            .Remark = row(dgvItem.FocusedColumn.Name)
            If .ShowDialog() = DialogResult.OK Then
                dgvItem.SetFocusedValue(.Remark)
                row(dgvItem.FocusedColumn.Name) = .Remark
            End If
        End With
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call Thrilldown()
    End Sub

    ''' <summary>
    ''' Selects every page of each tab control once, from last to first, so each control ends on its
    ''' first page. The inner tab controls are cycled once per outer page.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i

            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
        lbliData.Visible = JS_Common.JS_SetupAP.IsDual : cmbiData.Visible = JS_Common.JS_SetupAP.IsDual : txtiDataName.Visible = JS_Common.JS_SetupAP.IsDual
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then dgcItem.SetFocus()
    End Sub

    ''' <summary>
    ''' The order matters. The transaction setup is fetched and handed to List before the grids,
    ''' lookups and combos are built, and binding comes last. txtMRowID keeps its binding at zero
    ''' width, so its TextChanged still signals record changes.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        Call GridList()
        Call GridItem()

        Call Staff_DataLoad()
        Call Object_DataLoad()

        Call ComboLoad()
        Call FindBarLoad()

        Call DataBind()
        txtMRowID.Width = 0
    End Sub

    ''' <summary>
    ''' While adding or editing, copies the document date into the other three date pickers as a
    ''' starting value. Each can then be changed on its own.
    ''' </summary>
    Private Sub cldDocumentDate_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDocumentDate.DateTimeChanged
        If iStatus <= 1 Then Return
        cldDebtDate.DateTime = cldDocumentDate.DateTime
        cldInvDate.DateTime = cldDocumentDate.DateTime
        cldCusDate.DateTime = cldDocumentDate.DateTime
    End Sub
    ''' <summary>
    ''' Serves as the record-navigation hook, because the bound MRowID text changes whenever the
    ''' current list row changes. It runs only in view states and on the document page.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If Not tabList.SelectedTabPage Is pageDoc Then Return
        ' Renumbering is offered only when a saved record of a branch whose IsEdit is set is shown.
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        btnAutoID.Enabled = iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        Call ItemLoad()
    End Sub
    ''' <summary>
    ''' The list filter is switched off outside view mode so a new or edited row is not hidden.
    ''' Opening the document page in view mode reloads the lines, because txtMRowID_TextChanged
    ''' ignores navigation while the list page is shown.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                Call ItemLoad()
        End Select
    End Sub
    ''' <summary>
    ''' A new data source, for example after a find, puts the form back into a view or empty state.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0) : Return
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    ''' <summary>
    ''' The name is refreshed in every state, since binding changes the value during navigation.
    ''' Defaults are copied only while adding or editing.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(sender As Object, e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Return
        ' Only a change the user makes in the editor resets the debt object. Payment and currency
        ' are then read from the debt lookup after its text is set. Setting that text also runs
        ' slkDebtObjID_EditValueChanged, which fills the invoice fields.
        If slkObjectID.IsEditorActive Then
            slkDebtObjID.Text = slkObjectID.GetColumnValue("ObjectID", "")
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If
        txtDevAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtDevTel.Text = slkObjectID.GetColumnValue("Tel", "")
        cmbCusNationID.Text = slkObjectID.GetColumnValue("NationID", "")
        ' An empty-string default staff means the object's own staff is used. A null column value
        ' becomes an empty string.
        If DefaultPM.StaffID.Equals("") Then
            'nếu NV mua hàng rổng thì lấy ngầm định của đối tượng
            slkStaffID.Text = JS_Funs.JS_IsNull(slkObjectID.GetColumnValue("StaffID", ""), "")
        End If
    End Sub
    ''' <summary>
    ''' While adding or editing, fills the invoice name, address, tax code, buyer, form and series
    ''' from the selected debt object.
    ''' </summary>
    Private Sub slkDebtObjID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDebtObjID.EditValueChanged
        txtDebtObjName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        If iStatus <= 1 Then Return
        If slkDebtObjID.IsEditorActive Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID", "")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID", "")
        End If

        txtInvName.Text = slkDebtObjID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkDebtObjID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkDebtObjID.GetColumnValue("TaxCode", "")
        txtInvBuyer.Text = slkDebtObjID.GetColumnValue("Buyer", "")
        txtInvForm.Text = slkDebtObjID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkDebtObjID.GetColumnValue("InvSeri", "")

        If DefaultPM.DebtAcctID2.Equals("") Then
            'nếu tk nợ ngầm định rổng thì lấy ngầm định của đối tượng
            cmbDebtAcctID.Text = slkDebtObjID.GetColumnValue("DebtPayAcctID", "")
        End If
    End Sub
    Private Sub slkDevTruckID_EditValueChanged(sender As Object, e As EventArgs) Handles slkDevTruckID.EditValueChanged
        If iStatus <= 1 Then Return
        txtDevDriver.Text = slkDevTruckID.GetColumnValue("Driver", "")
    End Sub
    ''' <summary>
    ''' Rate entry is enabled only for currencies other than VND, and only when CanClose is False.
    ''' While adding or editing, the rate is reset to the currency's FixedRate, or to 1 when that
    ''' value is missing.
    ''' </summary>
    Private Sub cmbOrglID_TextChanged(sender As Object, e As EventArgs) Handles cmbOrglID.TextChanged
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Return
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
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
    ''' <summary>
    ''' For a saved record, this opens the renumbering dialog and shows the returned ID. While
    ''' adding or editing, it validates with BefSave(1) and then assigns an automatic ID.
    ''' </summary>
    Private Sub btnAutoID_Click(sender As Object, e As EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Me.Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = cmbiData.Text
                .IsParent = False
                .EntryDate = cldDocumentDate.DateTime
                .EntryID1 = txtDocumentID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = DialogResult.OK Then
                    txtDocumentID.Text = .EntryID2
                End If
            End With
        Else
            If Not BefSave(1) Then Return
            Call SetAutoID(True)
        End If
    End Sub
    ''' <summary>
    ''' Reruns CalcAmt on every line as if OrglAmt had been edited, so all lines follow the current
    ''' currency and rate. IsCalculating is held around each call, the same way the cell handler
    ''' does it.
    ''' </summary>
    Private Sub btnRate_Click(sender As Object, e As EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Return
        List.ItemData.AcceptChanges()
        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value

        For Each dr As DataRow In List.ItemData.Rows
            Calc.IsCalculating = True
            Calc.CalcAmt(dr, "OrglAmt")
            Calc.IsCalculating = False
        Next
    End Sub
    ''' <summary>
    ''' Works only on a saved record. The Task tag opens the task panel, and any other tag opens the
    ''' entry panel.
    ''' </summary>
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        If iStatus <> 1 Then Return
        Select Case e.Button.Properties.Tag
            Case "Task"
                Dim taskInfo As New AP_clsTasks
                With taskInfo
                    .MenuID = MenuAllow.MenuID : .MRowID = txtMRowID.Text : .EntryID = txtDocumentID.Text
                End With
                AP_ShowTaskPanel(taskInfo)
            Case Else
                Dim paraFR As New JS_ParaFR
                With paraFR
                    .MenuID = MenuAllow.MenuID : .BranchID = cmbBranchID.Text : .MRowID = txtMRowID.Text
                    ' When more than one row is checked on the list page, ListPrt builds a session
                    ' that covers the selected MRowIDs. Otherwise the session is empty, so the
                    ' panel works on the single current record.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(paraFR, tabList)
        End Select
    End Sub
    ''' <summary>
    ''' Filtering is switched off before the row is added, so an active filter cannot hide the new
    ''' record. The rate is then set from the default currency's FixedRate.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        Call ItemLoad()
        Call SetActionBar()
        nudOrglRate.Value = cmbOrglID.GetColumnValue("FixedRate", 1)
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad()
        Call SetActionBar()
    End Sub

    ''' <summary>
    ''' The document ID is kept before deletion, because the bound text box moves to another record
    ''' once the row is removed.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        Dim _EntryID As String = txtDocumentID.Text
        If List.ListDel Then
            ' Removing the row from the binding and accepting changes keeps the deletion from
            ' staying pending in ListData.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The same index is kept when it still exists, otherwise the last row is used. With 5
            ' rows, deleting index 4 leaves 4 rows, so MoveLast selects index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            ' With no rows left, nothing navigates to trigger txtMRowID_TextChanged, so the lines
            ' are cleared explicitly.
            If iStatus = 0 Then
                ItemLoad()
            End If

            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", _EntryID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad()
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If Sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3
        ' When the transaction's IsApp setting is off, editing writes 3 into the current row's
        ' iApp.
        With List.ListPosition
            If Not List.Trans.IsApp Then .Item("iApp") = 3
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        Call SetActionBar()
    End Sub
    ''' <summary>
    ''' The save order is BefSave, then DevSave, then InvNoCheck, then the lines and then the
    ''' header. Any failing step stops the rest. Dev gets a fresh session ID that List reuses, so
    ''' both saves are tied to one session.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave(0) Then Exit Sub
        With Dev
            .SessionID = JS_NewID()
            .TransID = MenuAllow.MenuID
            .iSave = iStatus
            .MRowID = txtMRowID.Text

            .DevTruckID = slkDevTruckID.Text
            .DevShipper = txtDevShipper.Text
            .DevReceiver = txtDevReceiver.Text
            .DevDriver = txtDevDriver.Text
            .DevAddr = txtDevAddr.Text
            .DevTel = txtDevTel.Text
            .DevWeigh = txtDevWeigh.Text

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

            If Not .DevSave() Then Exit Sub
        End With
        With List
            .SessionID = Dev.SessionID
            If .InvNoCheck Then Exit Sub
            If .ItemSave() Then
                If .ListSave() Then

                    ' After a full save, the form returns to view state and re-enters List's edit
                    ' mode. It then starts the background worker and reloads the lines before
                    ' showing the optional entry message.
                    iStatus = 1
                    .ListEdit()
                    bgrWorker.RunWorkerAsync()
                    Call ItemLoad()
                    Select Case List.Trans.iMsg
                        Case 1 : AP_ShowEntryMsg(New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = JS_Common.JS_BranchID, .MRowID = txtMRowID.Text}, tabList)
                        Case 2
                    End Select
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Undoing an add removes the unsaved row at the current position. Undoing an edit calls
    ''' RejectChanges on all of ListData. Either way the state goes back to view or empty, and the
    ''' lines are reloaded.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        Call ItemLoad()
    End Sub

End Class
