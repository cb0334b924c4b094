' Option Compare Text makes string comparisons by = and Select Case in this file ignore case. The
' order form's tools flyout uses these handlers to pull item lines into List.ItemData from other
' entries: PR, PC, PO, SO, MP, a CSO pick, an inherit entry, an Excel sheet or a multi-item pick.
' Each entry handler validates or saves, sets List.SessionID and calls a *_Load routine. That
' routine fetches rows and recalculates quantities under the current currency id and rate, then
' rebinds dgcItem and dgcTax to the same List.ItemBind. While a dialog is open,
' flpTools.Options.CloseOnOuterClick is set False, and it is set back to True afterwards. The file
' also shows a debt balance and shapes and runs the report menu on dgvList.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class PM_frmOrder
    Inherits JS_Form

#Region " Event Main "
    ''' <summary>
    ''' Saves first only when iStatus is above 1. It then opens a view-only balance for the chosen
    ''' debt object and branch as of the order date, and ignores the dialog result.
    ''' </summary>
    Private Sub btnDebtBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebtBal.Click
        ' Check Valid and Save before run function
        If iStatus > 1 Then
            If Not BefSave(1) Then Exit Sub
        End If

        ' Keeps the flyout open while a modal dialog is shown over it; each dialog handler sets
        ' this back to True when it ends.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmDebtBal
        With frm
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .iData = 1
            .DebtObjID = slkDebtObjID.Text
            ' The name comes from the ObjectName1 column of the lookup's selected row, with ""
            ' passed as the fallback.
            .DebtObjName = slkDebtObjID.GetColumnValue("ObjectName1", "")
            ' "%" is passed as the account filter, not one account id.
            .DebtAcctID = "%"
            .RefDate = cldOrderDate.DateTime
            .IsBal = True
            .IsViewOnly = True

            If .ShowDialog = DialogResult.OK Then
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Always saves first, unlike the debt balance handler, which saves only for some iStatus
    ''' values.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_ImportExcel
        ' The template name is the menu id plus "D.xlsx", so a MenuID of "PM01" gives
        ' "PM01D.xlsx".
        frm.Excel = String.Concat(MenuAllow.MenuID, "D.xlsx")

        If frm.ShowDialog = DialogResult.OK Then
            ' Any error from here on jumps to L0, so the wait form is closed and the error is
            ' shown, but the flyout is then not hidden.
            On Error GoTo L0
            JS_WaitFormShow()

            ' Both grids are rebound to the same binding after the import, so the item grid and
            ' the tax grid show the same rows.
            List.ItemExcel()

            dgcItem.DataSource = List.ItemBind
            dgcTax.DataSource = List.ItemBind

            ' Sets the currency id and rate before CalcQty, so each row is calculated with the
            ' values now in the header.
            Calc.OrglCalc.OrglID = cmbOrglID.Text
            Calc.OrglCalc.OrglRate = nudOrglRate.Value

            ' Recalculates every row in ItemData, rows from before the import included, with
            ' "OrglAmt" as the changed field.
            For Each r As DataRow In List.ItemData.Rows
                Calc.CalcQty(r, "OrglAmt", True)
            Next

            flpTools.HidePopup()
' Reached both by falling through on success, when Err.Number is 0 and no message shows, and by
' the jump on error.
L0:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Adds one detail line per selected item without saving first; the picker lists "CLI" items
    ''' restricted to IsLocked=0.
    ''' </summary>
    Private Sub btnMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0)"

            If .ShowDialog = DialogResult.OK Then
                Dim SelList As List(Of String) = .SelectedList

                For i As Integer = 0 To SelList.Count - 1
                    DetailAdd(1)
                    ' Uses the last ItemData index as the grid row, so it relies on DetailAdd(1)
                    ' having appended the new row at the end of both the table and the view.
                    dgbItem.SetRowCellValue(List.ItemData.Rows.Count - 1, "ItemID", SelList(i))
                Next

                ' Runs JS_DelRow over ItemData on the ItemID column once all picked ids are
                ' written.
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        ' The load runs after the With block and after CloseOnOuterClick is restored, so a flag
        ' carries the dialog's OK out of it.
        Dim isLoad As Boolean = False

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemInherit
        With frm
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The picked entry id becomes the session id and is also shown in txtMemo2; the
                ' dialog's DataID is then what Inherit_Load fetches.
                List.SessionID = .EntryID
                txtMemo2.Text = .EntryID
                isLoad = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True

        If isLoad Then Inherit_Load(frm.DataID) ' Load data from PR inherit
    End Sub
    ''' <summary>
    ''' Saves nothing first and leaves CloseOnOuterClick untouched; CSO_Load recalculates every row,
    ''' older ones included.
    ''' </summary>
    Private Sub btnCSO_Click(sender As Object, e As EventArgs) Handles btnCSO.Click
        Dim frm As New PM_frmOrderCSO
        With frm
            .SODate = cldOrderDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                ' Get list data to bind
                List.SessionID = .SessionID

                CSO_Load()
            End If
        End With
    End Sub
#End Region

#Region " Check Select Entry "
    ''' <summary>
    ''' JS_ErrorValidate returning True stops the load. No save step runs, and the typed id itself
    ''' becomes the session id.
    ''' </summary>
    Private Sub btnPRID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPRID.Click
        If JS_ErrorValidate(txtPRID, "") Then Exit Sub 'Check valid info selection AND necessary

        flpTools.Options.CloseOnOuterClick = False
        ' Get list data to bind
        List.SessionID = txtPRID.Text

        PR_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Same as the PR button: the typed PC id is the session id, and PC_Load reads the id again
    ''' from txtPCID.
    ''' </summary>
    Private Sub btnPCID_Click(sender As Object, e As EventArgs) Handles btnPCID.Click
        If JS_ErrorValidate(txtPCID, "") Then Exit Sub 'Check valid info selection AND necessary

        flpTools.Options.CloseOnOuterClick = False
        ' Get list data to bind
        List.SessionID = txtPCID.Text

        PC_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnPOID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPOID.Click
        If JS_ErrorValidate(txtPOID, "") Then Exit Sub 'Check valid info selection AND necessary

        flpTools.Options.CloseOnOuterClick = False
        ' Get list data to bind
        List.SessionID = txtPOID.Text

        PO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' SO_Load does not read txtSOID, so the typed id reaches the load only through List.SessionID.
    ''' </summary>
    Private Sub btnSOID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSOID.Click
        If JS_ErrorValidate(txtSOID, "") Then Exit Sub 'Check valid info selection AND necessary

        flpTools.Options.CloseOnOuterClick = False
        ' Get list data to bind
        List.SessionID = txtSOID.Text

        SO_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnMPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMPID.Click
        If JS_ErrorValidate(txtMPID, "") Then Exit Sub 'Check valid info selection AND necessary

        flpTools.Options.CloseOnOuterClick = False
        ' Get list data to bind
        List.SessionID = txtMPID.Text

        MP_Load()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' The picked id must be written to txtPRID before PR_Load, because PR_Load passes txtPRID.Text
    ''' to ListInfo.
    ''' </summary>
    Private Sub txtPRID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPRID.ButtonClick
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmOrderGPR
        frm.PRDate = cldOrderDate.DateTime
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtPRID.Text = frm.MenuAllow.EntryID

            List.SessionID = frm.SessionID
            PR_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtPCID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPCID.ButtonClick
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmOrderGPC
        ' The PC and PO pickers also get the chosen object id; the PR, SO and MP pickers get only
        ' the order date.
        frm.ObjectID = slkObjectID.Text
        frm.PCDate = cldOrderDate.DateTime
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtPCID.Text = frm.MenuAllow.EntryID

            List.SessionID = frm.SessionID
            PC_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtPOID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPOID.ButtonClick
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmOrderGPO
        frm.ObjectID = slkObjectID.Text
        frm.PODate = cldOrderDate.DateTime
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtPOID.Text = frm.MenuAllow.EntryID

            List.SessionID = frm.SessionID
            PO_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' SO and MP pickers fill their text box for display, but their loads take the entry only from
    ''' List.SessionID.
    ''' </summary>
    Private Sub txtSOID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmOrderGSO
        frm.SODate = cldOrderDate.DateTime
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtSOID.Text = frm.MenuAllow.EntryID

            List.SessionID = frm.SessionID
            SO_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtMPID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMPID.ButtonClick
        ' Check Valid and Save before run function
        If Not BefSave(1) Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New PM_frmOrderGMP
        frm.MPDate = cldOrderDate.DateTime
        If frm.ShowDialog(Me) = DialogResult.OK Then
            txtMPID.Text = frm.MenuAllow.EntryID

            List.SessionID = frm.SessionID
            MP_Load()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
#End Region

#Region " Load List "
    ''' <summary>
    ''' AcceptChanges marks the current rows unchanged before they are counted. RowIdx is that
    ''' count, so CalcQty runs only on rows the fetch appended. With 3 rows and 2 added, r runs 3 to
    ''' 4. If nothing is added the loop is skipped.
    ''' </summary>
    Private Sub PR_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        Dim RowIdx As Integer = List.ItemData.Rows.Count

        ' The PR id goes in the first argument of ListInfo and the second stays empty; PC_Load
        ' fills them the other way round.
        List.ListInfo(txtPRID.Text, "")
        List.ItemPR_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = RowIdx To List.ItemData.Rows.Count - 1

            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM1", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    Private Sub PC_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        Dim RowIdx As Integer = List.ItemData.Rows.Count

        List.ListInfo("", txtPCID.Text)
        List.ItemPC_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = RowIdx To List.ItemData.Rows.Count - 1

            ' PC rows are calculated with "QtyUM" as the changed field, where the other loads use
            ' "QtyUM1".
            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    Private Sub PO_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        Dim RowIdx As Integer = List.ItemData.Rows.Count

        ' PO header info is read from txtPOID, while SO and MP take theirs from the session id
        ' alone.
        List.InfoPO_Get(txtPOID.Text)
        List.ItemPO_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = RowIdx To List.ItemData.Rows.Count - 1

            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM1", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    Private Sub SO_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        Dim RowIdx As Integer = List.ItemData.Rows.Count

        List.InfoSO_Get()
        List.ItemSO_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = RowIdx To List.ItemData.Rows.Count - 1

            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM1", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' No start index is kept here, so CalcQty runs over every row from 0, rows from before the
    ''' load included.
    ''' </summary>
    Private Sub CSO_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        List.ItemCSO_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = 0 To List.ItemData.Rows.Count - 1

            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM1", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    Private Sub MP_Load()
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        Dim RowIdx As Integer = List.ItemData.Rows.Count

        List.InfoMP_Get()
        List.ItemMP_Get()

        Calc.OrglCalc.OrglID = cmbOrglID.Text
        Calc.OrglCalc.OrglRate = nudOrglRate.Value
        For r As Integer = RowIdx To List.ItemData.Rows.Count - 1

            Calc.CalcQty(List.ItemData.Rows(r), "QtyUM1", True)
        Next

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Appends the inherited rows without any CalcQty pass and without setting the currency id and
    ''' rate.
    ''' </summary>
    Private Sub Inherit_Load(ByVal _DataID As String)
        JS_WaitFormShow()

        List.ItemData.AcceptChanges()
        List.Inherit_Get(_DataID)

        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub
#End Region

#Region "General Funs"
    ''' <summary>
    ''' Enter in an id box runs the same code as its button: validate, then load the typed id, with
    ''' no save step.
    ''' </summary>
    Private Sub txtPOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPOID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnPOID_Click(btnPOID, New EventArgs)
        End If
    End Sub
    Private Sub txtPRID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPRID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnPRID_Click(btnPRID, New EventArgs)
        End If
    End Sub
    Private Sub txtSOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSOID_Click(btnSOID, New EventArgs)
        End If
    End Sub
    Private Sub txtMPID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMPID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnMPID_Click(btnMPID, New EventArgs)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' An item tagged "PM85" shows only when chkIsParent is checked, and every other item shows
    ''' only when it is unchecked, so each state gets its own reports.
    ''' </summary>
    Private Sub dgvList_PopupMenuShowed(e As PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowed
        For Each item As JS_DXMenuItem In CType(e.Menu, DXSubMenuItem).Items
            Select Case item.Tag
                Case "PM85"
                    item.Visible = chkIsParent.Checked
                Case Else
                    item.Visible = Not chkIsParent.Checked
            End Select
        Next
    End Sub
    Private Sub dgvList_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.MenuClick
        ' sender is late-bound; its RowIndex and Tag come from the clicked menu item, and a
        ' negative RowIndex means no row is under the menu.
        If sender.RowIndex < 0 Then Exit Sub

        Dim row As DataRow = dgvList.GetDataRow(sender.RowIndex)

        Dim _Para As New JS_ParaFR
        With _Para
            .ReportID = sender.Tag
            ' Every print gets a new session id, so two runs of a report never share one.
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID

            ' String.Equals compares ordinally, so "PM84" is matched by case here, unlike the
            ' Select Case below, which follows Option Compare Text.
            If sender.Tag.Equals("PM84") Then
                ' PM84 takes its period from the row's Date1 and Date2; every other report runs
                ' from the order date to JS_EndDate.
                .Date1 = row("Date1")
                .Date2 = row("Date2")
            Else
                .Date1 = cldOrderDate.DateTime
                .Date2 = JS_EndDate
            End If

            .BranchID = row("BranchID")
            .POID = row("OrderID")
            .iData = 1
            .iFilter = 0
            .iReport = 1 ' Display order report
            .iReturn = Frw.vPrintMenu() ' Run additional function
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            ' Heads the output with the form's caption and the order id, so a caption "Order" with
            ' OrderID "PO001" gives "Order: PO001".
            .OptionText = Text & ": " & .POID
        End With

        ' Only PM81, PM83, PM84 and PM85 print, and any other tag prints nothing.
        Select Case sender.Tag
            Case "PM81" : PM_Print.POTrial(_Para)
            Case "PM83" : PM_Print.PODev(_Para)
            Case "PM84" : PM_Print.POSchd(_Para)
            Case "PM85" : PM_Print.POparent(_Para)
        End Select
    End Sub
End Class
