' Runs the invoice form's detail grid, its validation before saving, and its toolbar handlers,
' using a shared iStatus value: 0 means an empty list, 1 browsing, 2 adding (set by ClickAdd) and
' 3 editing (set by ClickEdit). Me_Load reads the transaction settings, sets up both grids, loads
' lookups and binds the data. Moving through the list changes the hidden txtMRowID, whose
' TextChanged reloads the item rows. Saving goes through BefSave and IsCheckItem, then
' Dev.DevSave, then List.ItemSave and List.ListSave, and each step halts the save if it fails.
' StatusChanged then resets which controls can be used for the new status.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.AP.Func
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class OM_frmInvoice
    Inherits JS_Form

    ''' <summary>
    ''' _Step 1 checks only the header fields (object, branch, data) before btnAutoID assigns a
    ''' number; any other value runs the full check that ClickSave needs.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False
        JS_ErrorPro.Clear()
        ' Writes the bound controls back to the list row and records the current status as the
        ' save mode, before anything is checked.
        List.ListWrite()
        List.iSave = iStatus

        ' Or does not short-circuit, so every JS_ErrorValidate call runs and all failing controls
        ' are flagged at once, not just the first.
        If JS_ErrorValidate(slkObjectID, "") _
        Or JS_ErrorValidate(cmbBranchID, "") _
        Or JS_ErrorValidate(cmbiData, "") Then AP_ShowAlertPanel("ErrorSave") : Exit Function

        If _Step = 1 Then
        Else
            ' Moving focus and ending the current edit on both bindings commits any value still
            ' being typed, so the checks below see it.
            txtMemo2.Focus()
            BindingContext(List.ListData).EndCurrentEdit()
            BindingContext(List.ItemData).EndCurrentEdit()

            If JS_ErrorValidate(txtMemo1, "") _
            Or JS_ErrorValidate(cmbPaymentID, "") _
            Or JS_ErrorValidate(slkStaffID, "") _
            Or JS_ErrorValidate(cmbDebtAcctID, "") _
            Or JS_ErrorValidate(cmbVatAcctID, "") Then AP_ShowAlertPanel("ErrorSave") : Exit Function

            ' Allows a document date at most seven days past today: with today on the 1st, the 8th
            ' gives 7 and passes, while the 9th gives 8 and fails.
            If DateDiff(DateInterval.Day, Today, cldDocumentDate.DateTime) > 7 Then
                JS_ErrorPro.SetError(cldDocumentDate, "Ngày sai sai: Bạn đi đến tương lai xa quá rồi.")
                AP_ShowAlertPanel("ErrorSave") : Exit Function
            End If

            If Not IsCheckItem() Then AP_ShowAlertPanel("ErrorSave") : Exit Function

            ' When no remark was entered, the first item's name is used, and ListWrite runs again
            ' so the list row gets the new text.
            If txtInvRemark.Text.Equals("") And List.ItemData.Rows.Count > 0 Then txtInvRemark.Text = List.ItemData.Rows(0)("ItemName1") : List.ListWrite()
            ' A new document under automatic numbering gets its number from SetAutoID(False);
            ' otherwise the typed number is required and must not already exist.
            If List.Trans.IsAuto AndAlso iStatus = 2 Then
                SetAutoID(False)
            Else
                If JS_ErrorValidate(txtDocumentID, "") Then AP_ShowAlertPanel("ErrorSave") : Exit Function
                If List.ListExists Then JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft) : JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.") : AP_ShowAlertPanel("ErrorSave") : Exit Function
            End If
        End If
        BefSave = True

    End Function
    ''' <summary>
    ''' Applies the stored layout for the item grid, keyed by the menu ID plus "I", then sets
    ''' editing options. StatusChanged later overrides AllowAddRows and ReadOnly.
    ''' </summary>
    Private Sub GridItem()
        dgcItem.Dock = DockStyle.Fill
        Dim Layout As New JS_GridLayout With {
              .GridID = MenuAllow.MenuID & "I",
              .GridView = dgvItem
                  }
        Layout.Layout()
        With dgvItem
            .DeliLocked = 1
            .OptionsBehavior.AllowAddRows = DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsBehavior.EditingMode = GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With


        Dim cmb As JS_ComboX = TryCast(dgvItem.Columns("VatID").ColumnEdit, JS_ComboX)
        Dim vatList As New CL_cmbVatList
        ' Only VAT rows whose IsOutput is False are offered in the VatID column editor.
        Dim vatRows = (From row In JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False Select row)
        With vatList
            .ComboX = cmb
            .DataSet(JS_Linq2Table(vatRows, JS_dtVat))
        End With

    End Sub
    Private Function IsCheckItem() As Boolean
        IsCheckItem = True
        dgvItem.ErrorReset()

        ' RowCount is the view's count, so an empty grid stops the check with a two-language
        ' message on the action bar.
        If Not dgvItem.RowCount > 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                .Msg2 = "Please input detail data"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        List.ItemData.AcceptChanges()


        ' Errors from the last run are cleared on each row first, so only current problems stay
        ' marked. A column that shows an error is made visible so the user can see the marked
        ' cell.
        With List.ItemData
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                If .Rows(i)("VatID").Equals("") Then
                    .Rows(i).SetColumnError("VatID", "Ô (Cell) này bắt buộc nhập.")
                    dgvItem.Columns("VatID").Visible = True
                End If


                ' The receive date may be at most iEarlyOVF days after the document date: with a
                ' document dated the 10th, an OFDate of the 15th and iEarlyOVF of 3, the 5-day gap
                ' fails.
                If DateDiff(DateInterval.Day, cldDocumentDate.DateTime, CType(.Rows(i)("OFDate"), Date)) > AP_Shared.SetupOM.iEarlyOVF Then
                    .Rows(i).SetColumnError("OFDate", "Ngày nhận hóa đơn chỉ được trước ngày nhận hàng tối đa: " & AP_Shared.SetupOM.iEarlyOVF.ToString & " ngày.")
                    dgvItem.Columns("OFDate").Visible = True
                End If

                ' DateDiff in months counts month boundaries crossed, so 31 Jan against 1 Feb
                ' gives 1 and fails unless IsMonOVF allows different months.
                If Not AP_Shared.SetupOM.IsMonOVF AndAlso DateDiff(DateInterval.Month, cldDocumentDate.DateTime, CType(.Rows(i)("OFDate"), Date)) <> 0 Then
                    .Rows(i).SetColumnError("OFDate", "Ngày hạch toán hóa đơn và ngày nhận hàng phải cùng tháng.")
                    dgvItem.Columns("OFDate").Visible = True
                End If
                ' A row-level message is added so the row itself is marked, not only its cells.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"

            Next

            ' The table's HasErrors is True when any row still holds an error, and this turns the
            ' result to False.
            If .HasErrors Then IsCheckItem = False

        End With

    End Function

#Region " * Event edit * "
    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' Amounts are recalculated only while adding or editing, and only when one of the four
        ' amount or VAT columns changes.
        If Not iStatus > 1 Then Exit Sub
        Dim dr As DataRow = dgvItem.GetDataRow(e.RowHandle)
        If dr Is Nothing Then Exit Sub
        Select Case e.Column.Name
            Case "CostOM", "AmtBefVat", "AmtOfVat", "VatID"
                ' If CalcAmt's own cell writes raise this event again, the IsCalculating flag
                ' makes the nested call exit. On Error jumps to L0, so the flag is also cleared
                ' when CalcAmt throws.
                On Error GoTo L0 : If Calc.IsCalculating Then Exit Sub
                Calc.IsCalculating = True

                Calc.CalcAmt(dr, e.Column.Name)
L0:
                Calc.IsCalculating = False


        End Select

    End Sub
#End Region


    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Thrilldown()

    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects every page of the three tab controls from last to first, and does the inner two
        ' for each tabList page. This leaves the first page of each control selected.
        For i1 = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i1
            For i2 = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = i2
            Next i2
            For i3 = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = i3
            Next i3
        Next i1

    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Transaction settings must be read before List.Trans takes them, because later code reads
        ' IsAuto, IsApp and iMsg from it.
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans

        GridList()
        GridItem()

        Object_DataLoad()
        ComboLoad()
        FindBarLoad()

        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        ' Zero width keeps the bound text box on the form, so its TextChanged still follows the
        ' list position.
        txtMRowID.Width = 0


    End Sub

    ''' <summary>
    ''' Fires when the list position changes. It reloads items only while browsing on the document
    ''' page, so it never replaces rows being edited.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If Not tabList.SelectedTabPage Is pageDoc Then Exit Sub
        ' The branch combo is bound after txtMRowID and still shows the previous row here, so the
        ' current row's branch is looked up.
        Dim drBranch As DataRow = cmbBranchID(List.ListPosition()("BranchID").ToString)
        ' The button is enabled only in browse mode and when the current branch allows editing.
        ' With iStatus 0, or no matching branch row, it stays disabled.
        btnAutoID.Enabled = iStatus = 1 AndAlso drBranch IsNot Nothing AndAlso CBool(drBranch("IsEdit"))
        ItemLoad()

    End Sub

    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles tabList.SelectedPageChanged

        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only while browsing or empty, and is turned off on the
                ' document page.
                dgvList.ActiveFilterEnabled = iStatus <= 1

            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub

                ItemLoad()


        End Select

    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DataSourceChanged
        ' A new data source resets the status to browse, or to 0 when there are no rows.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc

    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)

    End Sub

    Private Sub slkObjectID_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles slkObjectID.EditValueChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        ' The object's name always shows, but the invoice defaults are copied only while adding or
        ' editing, so browsing never overwrites saved values.
        If Not iStatus > 1 Then Exit Sub
        cmbPaymentID.Text = slkObjectID.GetColumnValue("PaymentID", "")
        txtInvName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
        txtInvAddr.Text = slkObjectID.GetColumnValue("Address1", "")
        txtInvCode.Text = slkObjectID.GetColumnValue("TaxCode", "")
        txtInvForm.Text = slkObjectID.GetColumnValue("InvForm", "")
        txtInvSeri.Text = slkObjectID.GetColumnValue("InvSeri", "")
        ' The debt account comes from the object only when no default DebtAcctID2 is set.
        If AP_Shared.DefaultOM.DebtAcctID2.Equals("") Then cmbDebtAcctID.Text = slkObjectID.GetColumnValue("DebtPayAcctID", "")

    End Sub

    Private Sub cmbiData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiData.TextChanged
        txtiDataName.Text = cmbiData.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub cmbiClosed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbiClosed.TextChanged
        txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoID.Click
        ' While browsing, the dialog renumbers the saved document and shows the returned number.
        ' While adding or editing, only the header is checked before SetAutoID(True).
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID : .TransName = Text : .MRowID = txtMRowID.Text : .BranchID = cmbBranchID.Text : .ObjectID = slkObjectID.Text
                .BankAcnoID = "" : .DataID = cmbiData.Text : .IsParent = False : .EntryDate = cldDocumentDate.DateTime : .EntryID1 = txtDocumentID.Text : .IsAuto = List.Trans.IsAuto
                If .ShowDialog = DialogResult.OK Then txtDocumentID.Text = .EntryID2
            End With

        Else
            If Not BefSave(1) Then Exit Sub
            SetAutoID(True)

        End If

    End Sub

    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick

        If iStatus = 1 Then
            Select Case e.Button.Properties.Tag
                Case "Task"
                    Dim tasks As New AP_clsTasks With {.MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text, .EntryID = txtDocumentID.Text}
                    AP_ShowTaskPanel(tasks)

                Case Else
                    Dim para As New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = cmbBranchID.Text, .MRowID = txtMRowID.Text}
                    ' With several rows ticked on the list page, ListPrt builds a print session
                    ' from them. Otherwise the session is empty and only the current document is
                    ' used.
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        para.SessionID = ListPrt(MenuAllow.MenuID, dgvList, para.SessionID, "MRowID")

                    Else
                        para.SessionID = ""

                    End If
                    AP_ShowEntryPanel(para, tabList)

            End Select

        End If

    End Sub

#Region " * ActionBar * "
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        iStatus = 2
        List.ListAdd()
        ItemLoad()
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub

        ' The number is read before deleting, because the binding moves to another row afterwards.
        Dim deletedID As String = txtDocumentID.Text
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)


            ' Stays at the deleted row's index when rows remain after it, or else moves to the
            ' last row: with 5 rows and index 4 deleted, 4 is not below 4, so it goes to index 3.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then List.ListBind.Position = JS_ActionBar1.PositionOld Else List.ListBind.MoveLast()
            ' With no rows left, ItemLoad is called here to refresh the item grid.
            If iStatus = 0 Then ItemLoad()

            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", deletedID), "Thông báo . . .")

        End If

    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub

        List.ListEdit()

        ItemLoad()
        iStatus = 3
        Dim dr As DataRow = List.ListPosition
        ' When the transaction has no approval step, the row's iApp is set to 3 as editing begins.
        If Not List.Trans.IsApp Then dr("iApp") = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)

    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()

    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Full validation runs first. Dev then saves the invoice fields under a new session ID,
        ' and List reuses that ID for the items and the header, so they save as one set.
        If Not BefSave(0) Then Exit Sub

        With Dev
            .SessionID = JS_NewID
            .TransID = MenuAllow.MenuID
            .iSave = iStatus
            .MRowID = txtMRowID.Text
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

            If Not .DevSave Then Exit Sub
        End With


        With List
            .SessionID = Dev.SessionID
            If Not .ItemSave Then Exit Sub

            ' After a successful save, the form goes back to browse mode, starts the background
            ' worker if it is idle, and reloads the items. An iMsg of 1 also shows the entry
            ' message panel.
            If .ListSave() Then
                iStatus = 1
                .ListEdit()
                If Not bgrWorker.IsBusy Then bgrWorker.RunWorkerAsync()
                ItemLoad()

                Select Case List.Trans.iMsg
                    Case 1
                        Dim para As New JS_ParaFR With {.MenuID = MenuAllow.MenuID, .BranchID = JS_BranchID, .MRowID = txtMRowID.Text}
                        AP_ShowEntryMsg(para, tabList)

                    Case 2

                End Select

            End If
        End With


    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add removes the unsaved new row. Undoing an edit rejects the pending
            ' changes in the list data. Both end in browse mode, or in 0 when no rows remain.
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If Not List.ListCount < 1 Then iStatus = 1 Else iStatus = 0

            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1

        End Select

        ItemLoad()

    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged

        JS_ErrorPro.Clear()
        flpTools.HidePopup()
        btnAutoID.Enabled = False

        ' The list grid and find bar follow CanClose, so they can be used only when the form
        ' allows leaving the current document.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose

        If Not JS_SetupAP.IsDual Then cmbiData.Enabled = False

        With dgvItem
            ' Item cells can be edited only while adding or editing. Adding rows in the grid is
            ' turned off here, and the filter and sorting are cleared for each new status.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .ActiveFilter.Clear()
            .ClearSorting()
        End With

        Select Case iStatus
            Case 1
                btnAutoID.Enabled = cmbBranchID.GetColumnValue("IsEdit", 0)

            Case 2
                tabList.SelectedTabPage = pageDoc
                btnAutoID.Enabled = True
                ' With automatic numbering the number box is locked and focus goes to the date.
                ' When editing, the object and number are always locked.
                txtDocumentID.Enabled = Not List.Trans.IsAuto
                If txtDocumentID.Enabled Then txtDocumentID.Focus() Else cldDocumentDate.Focus()

            Case 3
                tabList.SelectedTabPage = pageDoc
                slkObjectID.Enabled = False
                txtDocumentID.Enabled = False
                cldDocumentDate.Focus()

        End Select


    End Sub
#End Region

    Private Sub CustomHeaderButtonClick(ByVal sender As Object, ByVal e As CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()

        Else
            ' Enable states are set after the popup opens. The offer and price tools need add or
            ' edit mode, and item balance needs at least browse mode.
            flpTools.ShowPopup()
            txtOFID.Enabled = iStatus >= 2
            btnOFID.Enabled = iStatus >= 2
            btnPrice.Enabled = iStatus >= 2
            btnItemBal.Enabled = iStatus >= 1
            txtOFID.Focus()

        End If

    End Sub
End Class
