' Handles the tool popup on the detail tab header and its buttons: recalculating the S and M item
' tables from the F items, summary dialogs, clearing M items, item balance, loading lines from an
' MO or IR document, and a report from the M grid's row menu. Every call into List is preceded by
' setting List.SessionID, either a fresh ID, an entered document number, or txtMRowID.
' Calculations and clearing run only after ItemFSave succeeds. While a dialog, report or load
' runs, CloseOnOuterClick is switched off and restored afterwards. Option Compare Text makes the
' string Select Case matches in this file ignore case.
Option Compare Text
Partial Public Class MM_frmProduct
    Inherits Libs.JS_Form

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' Dispatches on the header button's Tag. "Tool" toggles the popup, while "CalcS" and
        ' "CalcM" do nothing unless iStatus is above 1.
        Select Case CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag
            Case "Tool"
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True
                If flpTools.IsPopupOpen Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()
                    ' MO and IR lookups, Excel and Clear need iStatus above 1, while balance and
                    ' both sum buttons need at least 1. For example, with iStatus 1 only
                    ' btnItemBal, btnSumF and btnSumM are enabled.
                    txtMOID.Enabled = (iStatus > 1)
                    btnMOID.Enabled = txtMOID.Enabled
                    txtIRID.Enabled = iStatus > 1
                    btnIRID.Enabled = txtMOID.Enabled
                    btnExcel.Enabled = txtMOID.Enabled
                    btnClear.Enabled = txtMOID.Enabled
                    btnItemBal.Enabled = iStatus >= 1
                    btnSumF.Enabled = btnItemBal.Enabled
                    btnSumM.Enabled = btnItemBal.Enabled
                    txtMOID.Focus()
                End If
            Case "CalcS"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageS
                With List
                    ' A fresh session ID is set for each run. If ItemFSave fails, nothing is
                    ' calculated and the grids keep their current sources.
                    .SessionID = Libs.JS_Funs.JS_NewID()
                    If Not .ItemFSave Then Exit Sub

                    .ItemSCalc()
                    For Each R As DataRow In List.ItemFData.Rows
                        With R
                            ' After ItemSCalc, quantities are recomputed from QtyUM1 only for F
                            ' rows flagged IsScrap. All other rows are left as they are.
                            If Not !IsScrap Then Continue For
                            QtyCalc.CalcQty(R, "QtyUM1")
                        End With
                    Next
                End With

                ' Both grids are rebound so they show the bindings List now holds.
                dgcItemF.DataSource = List.ItemFBind
                dgcItemS.DataSource = List.ItemSBind

            Case "CalcM"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageM
                With List
                    .SessionID = Libs.JS_Funs.JS_NewID()
                    If Not .ItemFSave Then Exit Sub
                    ' ItemMCalc takes the default store from AP_Shared.DefaultMM, and every
                    ' resulting M row then has its quantities recomputed from QtyUM1.
                    .ItemMCalc(AP.AP_Shared.DefaultMM.StoreID)
                    For Each R As DataRow In List.ItemMData.Rows
                        QtyCalc.CalcQty(R, "QtyUM1")
                    Next
                End With

                dgcItemM.DataSource = List.ItemMBind
                List.IsChangeF = False
        End Select
    End Sub
    ''' <summary>
    ''' Opens AP_frmItemSum3 over the F item table, passing the column names it should read, with
    ''' F-prefixed item, color and size columns. OK marks the F data as changed.
    ''' </summary>
    Private Sub btnSumF_Click(sender As System.Object, e As System.EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP.AP_frmItemSum3
            .ItemData = List.ItemFData
            .ItemID = "FItemID"
            .ItemName = "ItemName1"
            .ColorID = "FColorID"
            .SizeID = "FSizeID"
            .UMID1 = "UMID1"
            .UMID2 = "UMID2"
            .UMID3 = "UMID3"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .QtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.IsChangeF = True
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Uses the same dialog over the M table with M-prefixed columns. Here OK clears IsChangeF
    ''' instead of setting it.
    ''' </summary>
    Private Sub btnSumM_Click(sender As System.Object, e As System.EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False
        With New AP.AP_frmItemSum3
            .ItemData = List.ItemMData
            .ItemID = "MItemID"
            .ItemName = "ItemName1"
            .ColorID = "MColorID"
            .SizeID = "MSizeID"
            .UMID1 = "UMID1"
            .UMID2 = "UMID2"
            .UMID3 = "UMID3"
            .QtyUM1 = "QtyUM1"
            .QtyUM2 = "QtyUM2"
            .QtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                List.IsChangeF = False
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        flpTools.Options.CloseOnOuterClick = False
        ' ItemFSave must succeed before ItemMClear runs with the default store and expense
        ' account. On failure the M grid and IsChangeF are left unchanged.
        With List
            .SessionID = Libs.JS_Funs.JS_NewID()
            If .ItemFSave Then
                .ItemMClear(AP.AP_Shared.DefaultMM.StoreID, AP.AP_Shared.DefaultMM.ExpAcctID)
                dgcItemM.DataSource = List.ItemMBind
                List.IsChangeF = False
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnItemBal_Click(sender As System.Object, e As System.EventArgs) Handles btnItemBal.Click
        Dim Zone As Byte = 1
        ' The active tab picks the table: the F page saves F items, and any other page saves M
        ' items. With iStatus 1 or less nothing is saved and txtMRowID becomes the session ID
        ' instead.
        If tabDetail.SelectedTabPage Is pageF Then
            If iStatus > 1 Then
                List.SessionID = Libs.JS_Funs.JS_NewID()
                If Not List.ItemFSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If

        Else
            Zone = 2
            If iStatus > 1 Then
                List.SessionID = Libs.JS_Funs.JS_NewID()
                If Not List.ItemMSave Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        ' The balance view gets the session ID chosen above together with the menu ID.
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnMOID_Click(sender As System.Object, e As System.EventArgs) Handles btnMOID.Click
        ' If JS_ErrorValidate returns True for the box, the load is skipped.
        If Libs.JS_Funs.JS_ErrorValidate(txtMOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        ' The typed MO number is used as the session ID for MO_Load.
        List.SessionID = txtMOID.Text
        MO_Load()
        flpTools.Options.CloseOnOuterClick = True

    End Sub
    Private Sub btnIRID_Click(sender As System.Object, e As System.EventArgs) Handles btnIRID.Click
        If Libs.JS_Funs.JS_ErrorValidate(txtIRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        List.SessionID = txtIRID.Text
        IR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        ' BefSave(1) must pass before the picker opens. On OK, the picked EntryID fills txtMOID
        ' and the dialog's SessionID is handed to List before MO_Load runs.
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmProductGMO
            .TransID1 = "MO"
            .TransID2 = MenuAllow.MenuID
            .ObjectID = cmbObjectID.Text
            .StageID = cmbStageID.Text
            .IsWrap = chkIsWrap.Checked
            .MRowID = txtMRowID.Text
            .MODate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtMOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MO_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtIRID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        ' Works like the MO picker, but without stage, wrap flag or transaction type 1. On OK it
        ' fills txtIRID and calls IR_Load.
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        With New MM_frmProductGIR
            .TransID2 = MenuAllow.MenuID
            .ObjectID = cmbObjectID.Text
            .MRowID = txtMRowID.Text
            .IRDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtIRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IR_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        ' Pressing Enter in the box runs the same load as its button.
        If e.KeyCode = Keys.Enter Then btnMOID_Click(btnMOID, New EventArgs)
    End Sub
    Private Sub txtIRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        If e.KeyCode = Keys.Enter Then btnIRID_Click(btnIRID, New EventArgs)
    End Sub
    Private Sub MO_Load()
        ' Any error jumps to L0, so the wait form always closes. The error is then shown to the
        ' user, and the grids keep their previous binding.
        On Error GoTo L0
        Libs.JS_Funs.JS_WaitFormShow()
        ' Header info is fetched by MO number, then the F items. Each F row gets the default
        ' OffAcctID and recomputed quantities.
        List.InfoMO_Get(txtMOID.Text)
        List.ItemMOF_Get()
        For Each R As DataRow In List.ItemFData.Rows
            With R
                !OffAcctID = AP.AP_Shared.DefaultMM.OffAcctID
                QtyCalc.CalcQty(R, "QtyUM1")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        ' Switches to the F page so the loaded lines are visible.
        tabDetail.SelectedTabPage = pageF

L0:
        ' Err.Description is empty when the code reaches L0 without an error, so the message box
        ' appears only after a failure.
        Dim ErrMsg As String = Err.Description
        Libs.JS_Funs.JS_WaitFormClose()
        If ErrMsg <> "" Then MsgBox(ErrMsg, MsgBoxStyle.Critical, Text)
    End Sub
    Private Sub IR_Load()
        On Error GoTo L0
        Libs.JS_Funs.JS_WaitFormShow()
        ' ItemIR_Get returns the MO number, which is written into txtMOID and then passed with the
        ' IR ID to InfoIR_Get. Unlike MO_Load, rows get the default OffAcctID but no quantity
        ' recalculation.
        txtMOID.Text = List.ItemIR_Get
        List.InfoIR_Get(txtIRID.Text, txtMOID.Text)
        For Each R As DataRow In List.ItemFData.Rows
            With R
                !OffAcctID = AP.AP_Shared.DefaultMM.OffAcctID
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        tabDetail.SelectedTabPage = pageF

L0:
        Dim ErrMsg As String = Err.Description
        Libs.JS_Funs.JS_WaitFormClose()
        If ErrMsg <> "" Then MsgBox(ErrMsg, MsgBoxStyle.Critical, Text)
    End Sub
    Private Sub dgvItemM_MenuClick(sender As Object, e As EventArgs) Handles dgvItemM.MenuClick
        ' sender is typed Object, so RowIndex and Tag are resolved late-bound at run time. A
        ' negative row index means no data row was clicked.
        If sender.RowIndex < 0 Then Exit Sub

        Dim R As DataRow = dgvItemM.GetDataRow(sender.RowIndex)
        Dim Para As New Libs.JS_ParaFR
        With Para
            .ReportID = sender.Tag
            .SessionID = Libs.JS_Funs.JS_NewID
            ' Every filter except item, color, size and AbcID, which come from the clicked M row,
            ' is set to "%".
            .BranchID = "%"
            .PeriodID = Libs.JS_Common.JS_PeriodID
            .SOID = "%"
            .MOID = "%"
            .ObjectID = "%"
            .StageID = "%"
            .ItemID = R!MItemID
            .ColorID = R!MColorID
            .SizeID = R!MSizeID
            .AbcID = R!AbcID
            .iData = 1
            .iReport = EnumReportType.Detail
            .iFilter = EnumFilter.ItemID
            .iReturn = EnumProductSpec.ItemSpec
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Text & ": " & .ItemID
        End With

        ' Only the MM83 tag leads to a printout. Any other tag builds the parameters and does
        ' nothing.
        Select Case sender.Tag
            Case "MM83" ' Ton kho theo lo hang 
                MM_Print.MOBalM(Para)
        End Select

    End Sub
End Class
