' Handles the delivery form's toolbar and lookup actions that fill the item lines, from a sales
' order, an IS document, an Excel sheet, a multi-item picker, an inherited document or a discount
' matrix, and then recalculates them through CalcSM. Most actions open a modal dialog and turn off
' flpTools.Options.CloseOnOuterClick until it closes. Every load rebinds dgcItem and dgcAcct to
' the same List.ItemBind, so both grids show one set of rows. The currency code and rate are
' copied into CalcSM.OrglCalc before each recalculation. Option Compare Text makes = and <> on
' strings case-insensitive here, but String.Equals calls, such as the VND check, still compare
' exactly.
Option Compare Text

Imports System.ComponentModel

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

Imports DevExpress.XtraEditors

Imports Welvotro.AP

Imports Welvotro.Libs

Partial Public Class SM_frmDelivery
    Inherits JS_Form

    ''' <summary>
    ''' Applies a discount matrix. The current lines are saved under a new session, the matrix
    ''' dialog picks the discounts, and then the C12 and C03 results are merged back into ItemData.
    ''' </summary>
    Private Sub btnDis_Click(sender As Object, e As EventArgs) Handles btnDis.Click
        ' This is the only action here that passes 2 to BefSave; the others pass 1.
        If Not Me.BefSave(2) Then
            Exit Sub
        End If

        ' Every path out of this method must set the flag back to True, as the failed-save exit
        ' and the final line both do.
        flpTools.Options.CloseOnOuterClick = False
        With List
            ' SM_frmMatrixDisGet receives this same SessionID, so it works on the lines that
            ' ItemSave stores under it.
            .SessionID = JS_NewID()
            If Not .ItemSave Then
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If
        End With

        Dim frm As New SM_frmMatrixDisGet
        With frm
            .TransID = Me.MenuAllow.MenuID
            .BranchID = Me.cmbBranchID.Text
            .SMDate = Me.cldDocumentDate.DateTime
            .ObjectID = Me.slkObjectID.Text
            .ObjectName = Me.txtObjectName.Text
            .SessionID = List.SessionID
        End With

        ' The Then branch is empty, so only OK leads into the merge; any other result goes
        ' straight to Dispose.
        If frm.ShowDialog <> DialogResult.OK Then
        Else
            CalcSM.OrglCalc.OrglID = Me.cmbOrglID.Text
            CalcSM.OrglCalc.OrglRate = Me.nudOrglRate.Value
            List.SDM_Load()
            ' Continue For skips to the next DataC12 row. BaseAmtDis is cleared only when ItemID,
            ' ColorID and SizeID all match a row that is not selected. For example, an unselected
            ' row for item A in red, size M zeroes only the A/red/M line.
            For Each rowD As DataRow In List.ItemData.Rows
                For Each row In frm.DataC12.Rows
                    If Not CBool(row("Selected")) Then
                        With rowD
                            If Not .Item("ItemID").Equals(row("ItemID")) Then
                                Continue For
                            End If
                            If Not .Item("ColorID").Equals(row("ColorID")) Then
                                Continue For
                            End If
                            If Not .Item("SizeID").Equals(row("SizeID")) Then
                                Continue For
                            End If
                            .Item("BaseAmtDis") = 0
                        End With
                    End If
                Next

                ' Every line is recalculated from BaseAmtDis, including lines whose discount was
                ' left unchanged.
                CalcSM.CalcAmt(rowD, "BaseAmtDis")
            Next

            dgcItem.DataSource = List.ItemBind
            dgcAcct.DataSource = List.ItemBind

            ' Earlier C03 lines are deleted before new ones are added, so running the matrix twice
            ' does not stack discount lines.
            JS_Data.JS_DelRow(List.ItemData, "Label", "C03", 4)
            Dim index As Integer = -1
            For Each row In frm.DataC03.Rows
                If CBool(Not row("Selected")) Then
                    Continue For
                End If

                ' ItemNew appends a row. ItemID is then set through dgvItem at the last row
                ' position, which assumes the grid's last row is the one just added.
                Dim rowNew As DataRow = ItemNew()
                index = List.ItemData.Rows.Count - 1
                With rowNew
                    With dgvItem
                        .SetRowCellValue(index, "ItemID", row("ItemID"))
                    End With
                    ' The discount becomes a negative line amount, so a matrix BaseAmtDis of
                    ' 120000 gives BaseAmt -120000. Remark2 keeps the MatrixID it came from.
                    .Item("BaseAmt") = -1 * row("BaseAmtDis")
                    .Item("Remark2") = row("MatrixID")
                    .Item("Label") = "C03"
                End With

                CalcSM.CalcAmt(rowNew, "BaseAmt")
            Next
        End If
        frm.Dispose()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If Not Me.BefSave(1) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP_ImportExcel
        ' The template name is the menu ID plus "D.xlsx", so a menu ID of X looks for XD.xlsx.
        frm.Excel = Me.MenuAllow.MenuID & "D" & ".xlsx"
        If frm.ShowDialog = DialogResult.OK Then
            ' Any error from here jumps to L0, so the wait form still closes and the error is
            ' shown. Rows already handled keep their changes, and the grids are not rebound.
            On Error GoTo L0

            JS_WaitFormShow()
            CalcSM.OrglCalc.OrglID = Me.cmbOrglID.Text
            CalcSM.OrglCalc.OrglRate = Me.nudOrglRate.Value
            List.ItemExcel()

            For Each row In List.ItemData.Rows
                ' Unlike SO_Load, each imported row gets the default accounts and project even
                ' when those defaults are empty.
                CalcSM.CalcAmt(row, "OrglAmt")

                With row
                    .Item("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                    .Item("SaleAcctID") = AP_Shared.DefaultSM.SaleAcctID
                    .Item("DisAcctID") = AP_Shared.DefaultSM.DisAcctID
                    .Item("ProjID") = AP_Shared.DefaultSM.ProjID
                End With

            Next

            dgcItem.DataSource = List.ItemBind
            dgcAcct.DataSource = List.ItemBind
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then JS_MsgBox(Err.Description, MsgBoxStyle.OkOnly, JS_MsgImage.Error, JS_MsgButton.OK)
        End If
        frm.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Adds one line for each item picked in AP_frmItemMulti, which opens with the CLI list
    ''' settings.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            ' Leaves out locked items and items whose iItem is 3, 4 or 5.
            .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"

            If .ShowDialog <> DialogResult.OK Then
            Else
                ' A filter typed in the filter row is cleared first, so that the last row is the
                ' appended one.
                dgvItem.ActiveFilter.Clear()
                With .SelectedList
                    Dim iCount As Integer = .Count - 1
                    ' Each pass appends a row and sets its ItemID by the current row count, so the
                    ' selected items are added in picker order.
                    For i As Integer = 0 To iCount
                        ItemNew()
                        dgvItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", .Item(i))
                    Next

                    ' This runs once after the appends and is called with the ItemID column and an
                    ' empty value, the same helper btnDis_Click calls with Label and C03.
                    JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
                End With
            End If
        End With
        frm.Dispose()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads the sales order whose number was typed in txtSOID. Pressing Enter in that box also
    ''' runs this.
    ''' </summary>
    Private Sub btnSOID_Click(sender As Object, e As EventArgs) Handles btnSOID.Click
        If JS_ErrorValidate(txtSOID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        ' The typed number itself is used as the session ID, while the picker path takes SessionID
        ' from the dialog.
        List.SessionID = txtSOID.Text
        SO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Same as btnSOID_Click, but for txtISID and IS_Load.
    ''' </summary>
    Private Sub btnIRID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        If JS_ErrorValidate(txtISID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtISID.Text
        IS_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Lets the user pick a sales order for the current object, currency and document date. The
    ''' chosen entry ID then goes into txtSOID before the lines load.
    ''' </summary>
    Private Sub txtSOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        If Not Me.BefSave(1) Then
            Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New SM_frmDeliveryGSO
        With frm
            .ObjectID = Me.slkObjectID.Text
            .OrglID = Me.cmbOrglID.Text
            .SODate = Me.cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                SO_Load()
            End If
        End With
        frm.Dispose()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        If Not Me.BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        ' Same picker flow as txtSOID_ButtonClick, but it filters only by object and date and
        ' loads through IS_Load.
        Dim frm As New SM_frmDeliveryGIS
        With frm
            .ObjectID = Me.slkObjectID.Text
            .ISDate = Me.cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IS_Load()
            End If
        End With
        frm.Dispose()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Fills the commission tab. When the FrameID column of dgvAcct shows a non-empty summary, the
    ''' lines are saved under a new session and List.ComSO_Calc(1) is used. Otherwise, or when the
    ''' save fails, the local Com_Calc(1) runs instead.
    ''' </summary>
    Private Sub btnCom1_Click(sender As Object, e As EventArgs) Handles btnCom1.Click
        tabDetail.SelectedTabPage = pageCom
        If Me.dgvAcct.Columns("FrameID").SummaryItem.HasValue AndAlso
            Not Me.dgvAcct.Columns("FrameID").SummaryText.Equals("") Then
            List.SessionID = JS_NewID()

            If List.ItemSave Then
                List.ComSO_Calc(1)
                dgcCom.DataSource = List.ComData
                Exit Sub
            End If
        End If
        Com_Calc(1)
    End Sub

    ''' <summary>
    ''' Same as btnCom1_Click with mode 2.
    ''' </summary>
    Private Sub btnCom2_Click(sender As Object, e As EventArgs) Handles btnCom2.Click
        tabDetail.SelectedTabPage = pageCom
        If Me.dgvAcct.Columns("FrameID").SummaryItem.HasValue AndAlso
            Not Me.dgvAcct.Columns("FrameID").SummaryText.Equals("") Then

            List.SessionID = JS_NewID()

            If List.ItemSave Then
                List.ComSO_Calc(2)
                dgcCom.DataSource = List.ComData
                Exit Sub
            End If
        End If
        Com_Calc(2)
    End Sub

    ''' <summary>
    ''' Loads the lines that List.ItemSO_Get produces for List.SessionID, fills in default accounts
    ''' and recalculates each row.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()
        Dim iCount As Integer = List.ItemData.Rows.Count
        ' When a header row comes back, its SOID and RSID fill both number boxes, and ListInfo is
        ' passed both values.
        Dim frm As DataRow = List.ItemSO_Get
        If frm IsNot Nothing Then
            txtSOID.Text = frm("SOID")
            txtISID.Text = frm("RSID")
        End If
        List.ListInfo(txtSOID.Text, txtISID.Text, "")

        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each row As DataRow In List.ItemData.Rows
                With row
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then
                        .Item("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                    End If
                    If Not AP_Shared.DefaultSM.SaleAcctID.Equals("") Then
                        .Item("SaleAcctID") = AP_Shared.DefaultSM.SaleAcctID
                    End If
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then
                        .Item("DisAcctID") = AP_Shared.DefaultSM.DisAcctID
                    End If
                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then
                        .Item("ProjID") = AP_Shared.DefaultSM.ProjID
                    End If
                End With

                ' Goods rows (iItem > 0) are recalculated from the unit price when IsScale is set
                ' and from QtyUM1 otherwise. Other rows are recalculated from OrglAmt. Default
                ' accounts are copied only when they are not empty.
                If row("iItem") > 0 Then
                    If CBool(row("IsScale")) Then
                        .CalcAmt(row, "UnitUM")
                    Else
                        .CalcQty(row, "QtyUM1")
                    End If
                Else
                    .CalcAmt(row, "OrglAmt")
                End If
            Next
        End With

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind
        dgcCom.DataSource = List.ComData

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Works like SO_Load but reads through ItemIS_Get and does not rebind dgcCom.
    ''' </summary>
    Private Sub IS_Load()
        JS_WaitFormShow()
        Dim iCount As Integer = List.ItemData.Rows.Count
        Dim frm As DataRow = List.ItemIS_Get

        If frm IsNot Nothing Then
            txtSOID.Text = frm("SOID")
            txtISID.Text = frm("RSID")
        End If
        List.ListInfo(txtSOID.Text, txtISID.Text, "")

        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each row As DataRow In List.ItemData.Rows
                With row
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then
                        .Item("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                    End If
                    If Not AP_Shared.DefaultSM.SaleAcctID.Equals("") Then
                        .Item("SaleAcctID") = AP_Shared.DefaultSM.SaleAcctID
                    End If
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then
                        .Item("DisAcctID") = AP_Shared.DefaultSM.DisAcctID
                    End If
                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then
                        .Item("ProjID") = AP_Shared.DefaultSM.ProjID
                    End If
                End With

                If row("iItem") > 0 Then
                    If CBool(row("IsScale")) Then
                        .CalcAmt(row, "UnitUM")
                    Else
                        .CalcQty(row, "QtyUM1")
                    End If
                Else
                    .CalcAmt(row, "OrglAmt")
                End If
            Next
        End With

        ' AcceptChanges marks every row Unchanged, so the recalculated values become the baseline
        ' for ItemData's change tracking. SO_Load does not do this.
        List.ItemData.AcceptChanges()

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Fills ItemData from List.Inherit_Get for the given ID and applies the non-empty default
    ''' accounts without recalculating any amounts.
    ''' </summary>
    Private Sub Inherit_Load(_DataID As String)
        JS_WaitFormShow()
        List.Inherit_Get(_DataID)

        For Each row As DataRow In List.ItemData.Rows
            With row
                If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then
                    .Item("OffAcctID") = AP_Shared.DefaultSM.OffAcctID
                End If
                If Not AP_Shared.DefaultSM.SaleAcctID.Equals("") Then
                    .Item("SaleAcctID") = AP_Shared.DefaultSM.SaleAcctID
                End If
                If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then
                    .Item("DisAcctID") = AP_Shared.DefaultSM.DisAcctID
                End If
                If Not AP_Shared.DefaultSM.ProjID.Equals("") Then
                    .Item("ProjID") = AP_Shared.DefaultSM.ProjID
                End If

                ' Each row is accepted right after its defaults are set, so those defaults do not
                ' show up as pending changes.
                .AcceptChanges()
            End With
        Next

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub


    ''' <summary>
    ''' Builds commission rows locally. SM_ComGet gets the same ItemData and ComData tables together
    ''' with the mode, and ComGet runs without a dialog, after which dgcCom is rebound to ComData.
    ''' </summary>
    Private Sub Com_Calc(_iCom As Byte)
        If Not Me.BefSave(1) Then
            Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New SM_ComGet
        With frm
            .ItemData = List.ItemData
            .ComData = List.ComData
            .iCom = _iCom
            .ComGet()
        End With

        dgcCom.DataSource = List.ComData

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the immediate cash-receipt form for this delivery, using the receipt menu ID passed in
    ''' _TransCB.
    ''' </summary>
    Private Sub Cash(_TransCB As String)
        ' This compares exactly, so only the code VND in upper case passes.
        If Not cmbOrglID.Text.Equals("VND") Then
            AP_ShowAlertPanel("Thu tiền ngay chỉ áp dụng cho Phiếu bán tiền VND")
            Exit Sub
        End If

        Call DetailLoad(False)

        ' This local MenuAllow hides the form's own MenuAllow. Permission is checked against
        ' _TransCB for the current user and branch.
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = _TransCB
            .UserID = JS_LoginID
            .BranchID = Me.cmbBranchID.Text
            .AllowGet()
            If Not .IsRun Then
                JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.", MsgBoxStyle.OkOnly, JS_MsgImage.Error, JS_MsgButton.OK)
                Exit Sub
            End If
        End With

        Dim frm As New SM_frmDeliveryCR
        With frm
            .MenuAllow = MenuAllow

            .SIMRowID = txtMRowID.Text
            .BranchID = cmbBranchID.Text
            .iData = cmbiData.EditValue
            .SIID = txtDocumentID.Text
            .SIDate = cldDocumentDate.DateTime
            .ObjectID = slkDebtObjID.Text
            .ObjectName = txtDebtObjName.Text
            .PayerID = slkStaffID.Text
            .Memo1 = txtMemo1.Text

            ' The receipt amount is the grid's BaseAmtAftVat total.
            .BaseAmt = dgvItem.Columns("BaseAmtAftVat").SummaryItem.SummaryValue

            ' Both branches are empty, so the dialog result changes nothing on this form.
            If .ShowDialog() <> DialogResult.OK Then
            Else
            End If
        End With
        frm.Dispose()

    End Sub

    Private Sub txtIRSID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        If e.KeyCode = Keys.Return Then btnIRID_Click(btnISID, New EventArgs)
    End Sub

    Private Sub txtSOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Return Then btnSOID_Click(btnSOID, New EventArgs)

    End Sub
#Region "Worker"

    ''' <summary>
    ''' bgrWorker's DoWork runs on a worker thread and hands the work straight to CallPost.
    ''' </summary>
    Private Sub RunWorkerStart(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        Call CallPost()
    End Sub

    Public Delegate Sub CallBack()
    Private Sub CallPost()
        ' From the worker thread, Invoke runs CallPost again on the UI thread and waits for it, so
        ' DoWork only finishes after posting does.
        If InvokeRequired Then
            Dim oCallBack As New CallBack(AddressOf CallPost)
            Invoke(oCallBack)
            Exit Sub
        End If

        JS_WaitFormClose()
        Try
            ' Posting runs on the UI thread. Any exception is shown in a message box instead of
            ' reaching the BackgroundWorker.
            Dev.EntryPost(List.ListPosition)
        Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.Error, JS_MsgButton.OK)
        End Try
    End Sub

#End Region
End Class
