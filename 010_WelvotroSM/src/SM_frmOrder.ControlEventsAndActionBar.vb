' Handles the sales order form's startup, its editor events, its buttons and its action-bar
' commands, all through the shared List object. List holds the order header binding
' (ListBind/ListData) and the detail table (ItemData). The iStatus field sets the mode: 0 means no
' rows, 1 means browsing a saved order, 2 means adding and 3 means editing. The action-bar
' handlers move iStatus between these modes, and most editor handlers act only in modes 2 and 3.
' Option Compare Text makes = and Select Case string tests case-insensitive, but it does not
' affect the String.Equals calls.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports JS_Grid = Welvotro.Libs.JS_GridView
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Docking2010
Imports Welvotro.AP

Partial Public Class SM_frmOrder
    Inherits Welvotro.Libs.JS_Form


    ''' <summary>
    ''' Setup order matters here. Trans is loaded before List.Trans is assigned from it, the grids
    ''' are configured before their lookup data loads, and ListBind runs after the combos and find
    ''' bar exist.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Worker.DoWork, AddressOf RunWorkerStart
        JS_ActionBar1.Info.Trans.DataGet(MenuAllow.MenuID)
        List.Trans = JS_ActionBar1.Info.Trans
        GridList()
        GridItem()
        GridCom()
        GridOther()
        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ComboLoad()
        FindBarLoad()
        ListBind()
        ' The MRowID and address-ID boxes are given zero width but stay on the form, so they keep
        ' their data and MRowID still raises TextChanged when the bound row moves.
        txtMRowID.Width = 0
        txtDevAddrID.Width = 0

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.MenuItemAdd("btnPrint", "mnuPrt", "Hoạch định nhu cầu (SX)", "MP", My.Resources.Notes2)
        ' String.Equals is an ordinal comparison, so the custom header button shows only for the
        ' exact CZID "TDP".
        Me.tabList.CustomHeaderButtons(0).Visible = IIf(SetupAD.CZID.Equals("TDP"), True, False)

    End Sub

    ''' <summary>
    ''' A new MRowID means the binding moved to another order. Detail reload is skipped in add/edit
    ''' mode so it cannot overwrite the lines being edited, and it runs only while the document page
    ''' is visible.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Exit Sub
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        ControlLock()
    End Sub


    ''' <summary>
    ''' The list filter stays active only while browsing; the document page always turns it off.
    ''' Opening the document page in modes 0 or 1 also reloads the detail lines and the lock state.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                dgvList.ActiveFilterEnabled = (iStatus <= 1)
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Exit Sub
                ItemLoad(False)
                ControlLock()
        End Select
    End Sub

    Private Sub tabList_CustomHeaderButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabList.CustomHeaderButtonClick
        ' The custom header buttons are ignored while adding or editing. Only the "SF" button is
        ' handled: it opens the import dialog, and the wait form is closed after OK.
        If iStatus >= 2 Then Exit Sub
        If e.Button.Tag.Equals("SF") Then
            With New CZ_frmApiGetSF
                .MenuAllow = MenuAllow
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    JS_WaitFormClose()
                End If
            End With
        End If


    End Sub

#Region "Grid List"

    ''' <summary>
    ''' Any new data source drops the form back to browse (1) or empty (0), based on the row count.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub

    ''' <summary>
    ''' Each cell is handed to iColor, which paints the OrderID column using the row's iColor value.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
#End Region

#Region "Find Bar"

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
#End Region

#Region "Control Editor"

    ''' <summary>
    ''' The customer name is copied in every mode once a row is selected. The cascades below it run
    ''' only in add/edit mode.
    ''' </summary>
    Private Sub slkObjectID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkObjectID.EditValueChanged
        Dim dr As DataRow
        dr = slkObjectID.GetSelectedDataRow
        If dr Is Nothing Then Exit Sub
        Me.txtObjectName1.Text = dr("ObjectName1")
        If iStatus <= 1 Then Exit Sub

        ' IsEditorActive limits the debt-object copy to changes the user types in, so programmatic
        ' value changes do not overwrite a separately chosen debt object. Payment and currency are
        ' then taken from the newly selected debt-object row.
        If slkObjectID.IsEditorActive AndAlso slkDebtObjID.Enabled Then
            Me.slkDebtObjID.Text = dr("ObjectID")
            Dim dh As DataRow = slkDebtObjID.GetSelectedDataRow
            If dh IsNot Nothing Then
                cmbPaymentID.Text = dh("PaymentID")
                cmbOrglID.Text = dh("OrglID")
            End If
        End If

        ' Customer address and phone are copied into the delivery fields for every CZID except
        ' HNF, KXO and KXP.
        Select Case SetupAD.CZID

            Case "HNF", "KXO", "KXP"

            Case Else
                txtDevAddr.Text = slkObjectID.GetColumnValue("Address1")
                txtDevTel.Text = slkObjectID.GetColumnValue("Tel")
        End Select


        ' The customer's staff is used only when no default sales staff is configured.
        If DefaultSM.StaffID.Equals("") Then slkStaffID.Text = CType(dr("StaffID"), Object)


    End Sub

    ''' <summary>
    ''' Same pattern as the customer lookup: the name is copied in every mode, and payment and
    ''' currency cascade only when the user is actively editing and the currency combo is enabled.
    ''' </summary>
    Private Sub slkDebtObjID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDebtObjID.EditValueChanged
        Me.txtObjectName2.Text = slkDebtObjID.GetColumnValue("ObjectName1")
        If iStatus <= 1 Then Exit Sub

        If slkDebtObjID.IsEditorActive AndAlso cmbOrglID.Enabled Then
            cmbPaymentID.Text = slkDebtObjID.GetColumnValue("PaymentID")
            cmbOrglID.Text = slkDebtObjID.GetColumnValue("OrglID")
        End If
    End Sub

    Private Sub cmbOrglID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrglID.TextChanged
        ' The rate editor is disabled for VND. For other currencies it is enabled unless CanClose
        ' is set.
        nudOrglRate.Enabled = IIf(cmbOrglID.Text.Equals("VND"), False, Not CanClose)
        If iStatus <= 1 Then Exit Sub

        ' The rate is reset to the currency's FixedRate only in add/edit mode, so browsing keeps
        ' the saved rate.
        nudOrglRate.Value = CDec(cmbOrglID.GetColumnValue("FixedRate"))
    End Sub

    Private Sub cmbDeliverID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles slkDeliverID.EditValueChanged
        ' The shipper name is filled from the deliverer only during add/edit.
        If iStatus <= 1 Then Exit Sub
        txtDevShipper.Text = slkDeliverID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub cmbiSOType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiSOType.TextChanged
        Me.txtiSOTypeText.Text = cmbiSOType.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiApp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiApp.TextChanged
        Me.txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    Private Sub cmbiClosed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiClosed.TextChanged
        Me.txtiClosedName.Text = cmbiClosed.GetColumnValue("CodeName")
    End Sub

#End Region

#Region "Simple Button"

    ''' <summary>
    ''' When browsing a saved order (1), the renumber dialog lets the user change the order ID. In
    ''' any other mode the header is validated with BefSave(1) and a new ID is generated.
    ''' </summary>
    Private Sub btnAutoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoID.Click
        If iStatus = 1 Then
            With New AP_frmReID
                .TransID = MenuAllow.MenuID
                .TransName = Text
                .MRowID = txtMRowID.Text
                .BranchID = cmbBranchID.Text
                .ObjectID = slkObjectID.Text
                .BankAcnoID = ""
                .DataID = 1
                .IsParent = chkIsParent.Checked
                .EntryDate = cldOrderDate.DateTime
                .EntryID1 = txtOrderID.Text
                .IsAuto = List.Trans.IsAuto
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtOrderID.Text = .EntryID2
                End If
                .Dispose()
            End With
        Else
            If BefSave(1) = False Then Exit Sub
            Call SetAutoID(True)
        End If
    End Sub

    Private Sub btnObjID1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjID1.Click
        ' SetActionBar refreshes Info first, so the closed and approval checks read the current
        ' order. An approved order (iApp 3 or higher) can be re-assigned only by users with IsRL
        ' or IsEdit rights.
        SetActionBar()
        If JS_ActionBar1.Info.iClosed > 0 Then
            AP_ShowAlertPanel("Chứng từ Đã đóng là không sửa/xóa được.")
            Exit Sub
        End If
        If JS_ActionBar1.Info.iApp >= 3 AndAlso Not MenuAllow.IsRL AndAlso Not MenuAllow.IsEdit Then
            AP_ShowAlertPanel("Anh/Chị không có quyền Sửa + Mở duyệt")
            Exit Sub
        End If

        Dim frm As New AP_frmReObject
        With frm
            .TransID = MenuAllow.MenuID
            .TransName = Text
            .MRowID = txtMRowID.Text
            .ObjectID1 = slkObjectID.Text
            ' iObject 1 targets the customer; btnObjID2 uses 2 for the debt object. On OK the new
            ' ID is written back at once through ListWrite.
            .iObject = 1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                slkObjectID.Text = .ObjectID2
                List.ListWrite()
            End If
        End With
    End Sub

    Private Sub btnObjID2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjID2.Click
        SetActionBar()
        If JS_ActionBar1.Info.iClosed > 0 Then
            AP_ShowAlertPanel("Chứng từ Đã đóng là không sửa/xóa được.")
            Exit Sub
        End If
        If JS_ActionBar1.Info.iApp >= 3 AndAlso Not MenuAllow.IsRL AndAlso Not MenuAllow.IsEdit Then
            AP_ShowAlertPanel("Anh/Chị không có quyền Sửa + Mở duyệt")
            Exit Sub
        End If

        Dim frm As New AP_frmReObject
        With frm
            .TransID = MenuAllow.MenuID
            .TransName = Text
            .MRowID = txtMRowID.Text
            .ObjectID1 = slkDebtObjID.Text
            .iObject = 2
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                slkDebtObjID.Text = .ObjectID2
                List.ListWrite()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Pending detail edits are committed first. Each row is then recalculated as if OrglAmt
    ''' changed, with IsCalculating raised around each single call.
    ''' </summary>
    Private Sub btnRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRate.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each row As DataRow In List.ItemData.Rows
                .IsCalculating = True
                .CalcQty(row, "OrglAmt")
                .IsCalculating = False
            Next
        End With
    End Sub

    Private Sub btnContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContent.Click
        ' The dialog receives a clone of MenuAllow rather than the form's own instance.
        Dim MenuALW As JS_MenuAllow = MenuAllow.Clone
        With New AP_frmContent
            .MenuAllow = MenuALW
            .Content.TransID = MenuAllow.MenuID
            .Content.MRowID = txtMRowID.Text
            .Content.DocID = txtOrderID.Text
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub btnAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddr.Click
        ' The chosen address fills the delivery fields in any mode. It is saved right away through
        ' ListAddr only when browsing a saved order; in add/edit it goes out with the normal save.
        Dim dr As DataRow = AP_ObjAddr(slkDebtObjID.Text, txtObjectName2.Text, True)
        If dr Is Nothing Then Exit Sub

        txtNationID.Text = dr("NationID")
        txtDevAddr.Text = dr("Addr")
        txtDevReceiver.Text = dr("Name")
        txtDevTel.Text = dr("Tel")
        txtDevRemark.Text = dr("Remark")
        txtDevAddrID.Text = dr("MRowID")
        If iStatus <> 1 Then Exit Sub
        List.ListAddr(CStr(dr("MRowID")))
    End Sub

    Private Sub btnObjSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjSign.Click
        ' The signer name is shown only if ListSign reports success for the chosen row.
        Dim dH As DataRow = AP_ObjSigner(slkObjectID.Text, txtObjectName1.Text, True)
        If dH Is Nothing Then Exit Sub
        With List
            If .ListSign(CStr(dH("RowID"))) Then
                txtSNSigner.Text = dH("SNSigner")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Unlike btnRate, the flag is held across the whole loop and every row is recalculated from
    ''' QtyUM1. The grid summary is refreshed once at the end.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If iStatus <= 1 Then Exit Sub
        List.ItemData.AcceptChanges()
        With CalcSM
            .IsCalculating = True
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value


            For Each row As DataRow In List.ItemData.Rows
                .CalcQty(row, "QtyUM1")
            Next
            .IsCalculating = False
            dgbItem.UpdateSummary()
        End With
    End Sub


#End Region

#Region "JS_ActionBar"
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Tags are compared case-insensitively under Option Compare Text.
        Select Case e.Button.Properties.Tag
            Case "Task"
                If iStatus <> 1 Then Exit Sub
                ' This local List hides the form's List field inside this branch only.
                Dim List As New AP_clsTasks
                With List
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtOrderID.Text
                End With
                AP_ShowTaskPanel(List)

            Case "Setup"
                Dim frm As New SM_frmFrameworkSO
                With frm
                    .MenuAllow = MenuAllow.Clone
                    .ShowDialog()
                    ' Framework data is reloaded only when the setup dialog reports a change.
                    If .IsChanged Then Frw.DataLoad()
                End With

            Case "UDS"
                Dim frmNewUDS As New AP_frmDefaultStore
                With frmNewUDS
                    .MenuAllow = MenuAllow.Clone
                    .BranchID = cmbBranchID.Text
                    .TransID = MenuAllow.MenuID
                    .ShowDialog()
                End With

            Case Else
                ' The entry panel needs a saved order. When more than one list row is checked on
                ' the list page, ListPrt builds a session for that selection; otherwise SessionID
                ' is empty and the panel works from MRowID.
                If iStatus <> 1 Then Exit Sub
                Dim obj As New JS_ParaFR
                With obj
                    .MenuID = MenuAllow.MenuID
                    .OptionText = Me.Text
                    .BranchID = cmbBranchID.Text
                    .MRowID = txtMRowID.Text
                    If tabList.SelectedTabPage.Name.Equals(pageList.Name) AndAlso dgvList.CheckSelection.SelectedCount > 1 Then
                        .SessionID = ListPrt(MenuAllow.MenuID, dgvList, .SessionID, "MRowID")
                    Else
                        .SessionID = ""
                    End If
                End With
                AP_ShowEntryPanel(obj, tabList)

        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' iStatus is set to 2 before ListAdd. The row move it causes therefore skips
        ' txtMRowID_TextChanged's reload, and the editor cascades are already active for the new
        ' row.
        iStatus = 2
        List.ListAdd()
        ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDelBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDelBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' An action-bar Tag of "Deny" cancels the handler; the same check guards ClickEdit.
        If sender.Tag.Equals("Deny") Then Exit Sub

        Dim DocID As String = txtOrderID.Text
        If List.ListDel Then
            ' After a successful delete, the row is removed at its old position. The cursor stays
            ' at that index, or moves to the last row when the deleted row was last. For example,
            ' deleting row 4 of 5 leaves the cursor on the old row 5, now at index 4. An empty
            ' list clears the detail lines.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
            If iStatus = 0 Then ItemLoad(False)
            JS_ShowAlert(Me, String.Format("Đã xóa thành công chứng từ: {0}", DocID), "Thông báo . . .")
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEditBef(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage Is pageDoc Then ItemLoad(False)
        SetActionBar()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        List.ListEdit()
        iStatus = 3

        Dim dr As DataRow = List.ListPosition()
        ' When the transaction type has no approval step, an edited order is marked iApp 3
        ' straight away.
        If Not List.Trans.IsApp Then dr("iApp") = 3

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' ListPrt builds the print session from the checked list rows, falling back to the current
        ' MRowID.
        List.SessionID = ListPrt(MenuAllow.MenuID, dgvList, txtMRowID.Text, "MRowID")
        List.ListPrint(MenuAllow.Clone)
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSaveBef
        SetActionBar()
    End Sub

    ''' <summary>
    ''' Save is a chain of checks that stops at the first failure, leaving iStatus in add/edit so
    ''' the user can correct the order. One new SessionID is shared by the item save, the checks and
    ''' the stock check. The header is written last, by ListSave.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If .ItemSave = False Then Exit Sub

            ' Details are reloaded after ItemSave so the error, limit and price checks read what
            ' was just stored.
            ItemLoad(True)
            If .ListErrors() Then Exit Sub
            If .ItemErrors Then Exit Sub
            If .ItemLimit Then Exit Sub
            If .ItemSPR_Get = False Then Exit Sub
            If .ComSave = False Then Exit Sub
        End With

        'Load lại số lượng tồn kho 
        With Instant
            .SessionID = List.SessionID
            .TransID = MenuAllow.MenuID
            .MRowID = txtMRowID.Text
            ' Saving stops if the order would take stock past the available balance.
            If .IsOverBal3 Then Exit Sub
        End With

        With List
            If .ListSave Then
                iStatus = 1
                .ListEdit()
                ' iSave 2 starts background post-processing through RunWorkerStart, which Me_Load
                ' attached to the worker.
                If List.iSave = 2 Then Worker.RunWorkerAsync()
                ' iMsg 1 opens the entry message panel for the saved order; iMsg 2 does nothing
                ' here.
                Select Case List.Trans.iMsg
                    Case 1
                        Dim objFR As New JS_ParaFR
                        With objFR
                            .MenuID = MenuAllow.MenuID
                            .BranchID = JS_Common.JS_BranchID
                            .MRowID = txtMRowID.Text
                        End With
                        AP_ShowEntryMsg(objFR, tabList)
                    Case 2

                End Select
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an add removes the unsaved row at the current position and falls back to browse
        ' or empty. Undoing an edit rejects every pending header change and re-enters ListEdit. In
        ' other modes only the details reload.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount >= 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
            Case 3
                List.ListData.RejectChanges()
                List.ListEdit()
                iStatus = 1
        End Select
        ItemLoad(False)
    End Sub

#End Region

   
End Class
