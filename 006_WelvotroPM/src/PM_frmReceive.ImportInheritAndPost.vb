'- Kế thừa từ Dự toán
'- Khi chon Don hang thi nap thong tin Don hang
'- Khi chon Phiếu nhập kho thi nap tu Phieu nhập kho
Partial Public Class PM_frmReceive
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Imports item rows from an Excel workbook named after the menu ID plus "D.xlsx". Each row is
    ''' then recalculated from its "OrglAmt" column, and both grids are rebound. If BefSave(1)
    ''' fails, nothing happens.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not BefSave(1) Then Exit Sub
        ' Keeps the tools flyout open while modal dialogs run. On each path through this handler,
        ' the flag is reset to True at the end.
        flpTools.Options.CloseOnOuterClick = False
        Dim Excel As New Libs.AP_ImportExcel With {.Excel = MenuAllow.MenuID & "D.xlsx"}
        If Excel.ShowDialog() = DialogResult.OK Then
            ' Any error jumps to ErrHandler, and a successful run falls through to the same label,
            ' so the wait form closes either way; an error is then shown.
            On Error GoTo ErrHandler
            Libs.JS_Funs.JS_WaitFormShow()
            List.ItemExcel()
            With Calc
                ' The currency and rate are copied into Calc before the loop, so each CalcQty call
                ' sees the form's current values.
                .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
                For Each dr As DataRow In List.ItemData.Rows : .CalcQty(dr, "OrglAmt", True) : Next
                ' Both grids bind to the same List.ItemBind, so the item and tax views show the
                ' same rows.
                dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
            End With
ErrHandler:    Libs.JS_Funs.JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Lets the user pick several items from a multi-select list that shows only unlocked entries.
    ''' Each selection adds a row through ItemAdd(1) and writes its ItemID.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP.AP_frmItemMulti
            With .List : .ListID = "CLI" : .FilterID = "CLI" : .MenuID = "CLI" : .Except = "(IsLocked=0)" : End With
            If .ShowDialog() = DialogResult.OK Then
                Dim ListCur As List(Of String) = .SelectedList
                For i As Integer = 0 To ListCur.Count - 1
                    ItemAdd(1)
                    ' Writes to the last row of ItemData, which is where this loop expects ItemAdd
                    ' to have placed the new row.
                    dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", ListCur(i))
                Next

                ' Runs once after the loop, on the ItemID column with an empty value, so it sees
                ' every row just added.
                Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtPOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPOID.KeyDown
        ' Pressing Enter in the order box runs the same load as its button.
        If e.KeyCode = Keys.Enter Then btnPOID_Click(btnPOID, New System.EventArgs)
    End Sub

    Private Sub btnPOID_Click(sender As Object, e As EventArgs) Handles btnPOID.Click
        If Libs.JS_Funs.JS_ErrorValidate(txtPOID, "") Then Exit Sub
        ' The typed order number becomes List.SessionID before PO_Load reads it.
        List.SessionID = txtPOID.Text : flpTools.Options.CloseOnOuterClick = False : PO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRSID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        If e.KeyCode = Keys.Enter Then btnIRID_Click(btnIRID, New System.EventArgs)
    End Sub

    Private Sub btnIRID_Click(sender As Object, e As EventArgs) Handles btnIRID.Click
        If Libs.JS_Funs.JS_ErrorValidate(txtIRID, "") Then Exit Sub
        ' This mirrors the order path for the receipt number. Here the flyout flag is set before
        ' SessionID, but both happen before IRS_Load.
        flpTools.Options.CloseOnOuterClick = False : List.SessionID = txtIRID.Text : IRS_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtPOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPOID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        With New PM_frmReceiveGPO
            ' The order picker is seeded with the menu, supplier, currency and document date. On
            ' OK, the chosen entry ID fills txtPOID and the picker's SessionID drives PO_Load.
            .TransID2 = MenuAllow.MenuID : .ObjectID = slkObjectID.Text : .OrglID = cmbOrglID.Text : .PODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then : txtPOID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID : PO_Load() : End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' This is the receipt-picker counterpart, filtered only by object and document date.
        With New PM_frmReceiveGIR
            .ObjectID = slkObjectID.Text : .IRDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then : txtIRID.Text = .MenuAllow.EntryID : List.SessionID = .SessionID : IRS_Load() : End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub


    ''' <summary>
    ''' Loads inherited rows for _DataID and rebinds both grids without running CalcQty.
    ''' </summary>
    Private Sub Inherit_Load(_DataID As String)
        Libs.JS_Funs.JS_WaitFormShow() : List.Inherit_Get(_DataID)
        dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub PO_Load()
        ' Loads header info for the current order and receipt numbers, then the order lines. Each
        ' row is then recalculated from "QtyUM1".
        Libs.JS_Funs.JS_WaitFormShow() : List.ListInfo(txtPOID.Text, txtIRID.Text, "") : List.ItemPO_Get()
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows : .CalcQty(dr, "QtyUM1", True) : Next
            dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
        End With
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    Private Sub IRS_Load()
        ' Order matters here: ItemIR_Get returns the linked order number, which must be in txtPOID
        ' before ListInfo reads it.
        Libs.JS_Funs.JS_WaitFormShow() : txtPOID.Text = List.ItemIR_Get() : List.ListInfo(txtPOID.Text, txtIRID.Text, "")
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text : .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows : .CalcQty(dr, "QtyUM1", True) : Next
            ' AcceptChanges marks the recalculated rows as unchanged, so the amounts set by
            ' CalcQty don't count as pending edits. PO_Load skips this step.
            List.ItemData.AcceptChanges() : dgcItem.DataSource = List.ItemBind : dgcTax.DataSource = List.ItemBind
        End With
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Opens the immediate-payment dialog for this purchase. It works only for VND documents and
    ''' only when the user has run permission on menu transCB for the current branch.
    ''' ItemLoad(False) runs before the permission check.
    ''' </summary>
    Private Sub Cash(transCB As String)
        If Not cmbOrglID.Text.Equals("VND") Then AP.Func.AP_ShowAlertPanel("Chi tiền ngay chỉ áp dụng cho Phiếu mua tiền VND") : Exit Sub
        ItemLoad(False)
        Dim MenuCash As New Libs.JS_MenuAllow With {.MenuID = transCB, .UserID = Libs.JS_Common.JS_LoginID, .BranchID = cmbBranchID.Text}
        MenuCash.AllowGet() : If Not MenuCash.IsRun Then Libs.JS_Funs.JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.OK) : Exit Sub

        With New PM_frmReceiveCP
            .MenuAllow = MenuCash : .PIMRowID = txtMRowID.Text : .BranchID = cmbBranchID.Text : .iData = cmbiData.EditValue
            .PIID = txtDocumentID.Text : .PIDate = cldDocumentDate.DateTime : .ObjectID = slkDebtObjID.Text : .ObjectName = txtDebtObjName.Text
            ' BaseAmt is the grid's summary value for the "BaseAmtAftVat" column, so it reflects
            ' the rows as currently shown.
            .PayerID = slkStaffID.Text : .Memo1 = txtMemo1.Text : .BaseAmt = dgvItem.Columns("BaseAmtAftVat").SummaryItem.SummaryValue
            If .ShowDialog() = DialogResult.OK Then

            End If
        End With

    End Sub

    ''' <summary>
    ''' This is the background worker's entry point. Posting reads form state, so CallPost moves
    ''' itself onto the UI thread.
    ''' </summary>
    Private Sub RunWorkerStart(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub

    Delegate Sub CallBack()

    Private Sub CallPost()
        ' Off the UI thread, the method calls itself through Invoke, which blocks until the UI
        ' thread has run it.
        If Me.InvokeRequired Then
            Dim d As CallBack = AddressOf CallPost : If d Is Nothing Then Exit Sub
            Me.Invoke(d)
        Else
            ' On the UI thread, the wait form is closed first. Then List.ListPosition() is posted
            ' through Dev.EntryPost, and any exception is shown as a message instead of escaping
            ' to the worker.
            Libs.JS_Funs.JS_WaitFormClose()
            Try
                Dev.EntryPost(List.ListPosition())
            Catch ex As Exception
                Libs.JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.OK)
            End Try
        End If
    End Sub
End Class
