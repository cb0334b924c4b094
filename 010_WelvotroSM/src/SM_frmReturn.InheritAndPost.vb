' Handles the toolbar actions of a return entry form: loading item lines from an order, invoice or
' receipt document, importing lines from Excel, applying a discount matrix, computing commission,
' and posting. Each load path fills the link text boxes, calls List.ListInfo, recalculates every
' row of List.ItemData through CalcSM, and then rebinds the grids to List.ItemBind and
' List.ComData. CalcSM.OrglCalc is always set from cmbOrglID and nudOrglRate before any row is
' recalculated. Actions that hand data to another form first save the items under a fresh
' List.SessionID so the other form can read them. Posting runs from a BackgroundWorker but is
' marshalled back to the UI thread.
Option Compare Text

#Region "Namespace"
Imports System.ComponentModel
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraSpreadsheet.Utils.Commands.Internal
Imports Excel = DevExpress.Spreadsheet

Imports Welvotro.AP
Imports Welvotro.AP.AP_Shared
Imports Welvotro.Libs
#End Region

Partial Public Class SM_frmReturn
    Inherits Libs.JS_Form

#Region "Controls"
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Used only by CallPost to post the entry. It is declared WithEvents so Handles clauses in the
    ''' class can react to its events.
    ''' </summary>
    Private WithEvents Dev As New AP.GA_clsEntryDev

    ''' <summary>
    ''' Parameterless delegate that lets CallPost queue itself onto the UI thread.
    ''' </summary>
    Delegate Sub CallBack()
#End Region

#Region "Toolbar"
    ''' <summary>
    ''' Saves the current lines, opens the discount matrix dialog, and on OK applies it. Matching
    ''' lines that are not selected in DataC12 lose their BaseAmtDis, and every line is recalculated
    ''' from BaseAmtDis. All "C03" lines are then replaced by one new line for each selected DataC03
    ''' entry.
    ''' </summary>
    Private Sub btnDis_Click(sender As Object, e As EventArgs) Handles btnDis.Click

        '----------------------------------------------
        If Not BefSave(2) Then Exit Sub
        ' Keeps the popup open while the dialog is shown; every exit path below restores the
        ' setting.
        flpTools.Options.CloseOnOuterClick = False

        '----------------------------------------------
        With List
            ' A new session ID makes the matrix dialog read the lines saved just now. If the save
            ' fails, the jump skips the dialog and HidePopup but still re-enables outer-click
            ' closing.
            .SessionID = JS_NewID()
            If Not .ItemSave Then GoTo Continue0
        End With

        Dim _SMD As New SM_frmMatrixDisGet
        With _SMD
            .TransID = MenuAllow.MenuID
            .BranchID = cmbBranchID.Text
            .SMDate = cldDocumentDate.DateTime
            .ObjectID = slkObjectID.Text
            .ObjectName = txtObjectName.Text
            .SessionID = List.SessionID
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                CalcSM.OrglCalc.OrglID = cmbOrglID.Text
                CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

                List.SDM_Load()
                For Each r0 As DataRow In List.ItemData.Rows
                    For Each r2 As DataRow In _SMD.DataC12.Rows
                        ' Selected discount entries leave their lines untouched; only unselected
                        ' ones clear a line's discount.
                        If CBool(r2!Selected) Then Continue For

                        With r0
                            ' A line is cleared only when ItemID, ColorID and SizeID all equal
                            ' those of the unselected entry.
                            If Not !ItemID.Equals(r2!ItemID) Then Continue For
                            If Not !ColorID.Equals(r2!ColorID) Then Continue For
                            If Not !SizeID.Equals(r2!SizeID) Then Continue For

                            !BaseAmtDis = 0
                        End With
                    Next
                    ' Runs for every line, cleared or not, so each line's amounts are consistent
                    ' with its current BaseAmtDis.
                    CalcSM.CalcAmt(r0, "BaseAmtDis")
                Next

                dgcItem.DataSource = List.ItemBind
                dgcAcct.DataSource = List.ItemBind
                ' Removes the "C03" lines from earlier runs, so repeating the action replaces them
                ' instead of adding duplicates.
                JS_Data.JS_DelRow(List.ItemData, "Label", "C03", 4)

                Dim _R05 As DataRow
                Dim _iRow0 = -1
                For Each r As DataRow In _SMD.DataC03.Rows
                    ' Only selected DataC03 entries become new lines.
                    If CBool(Not r!Selected) Then Continue For
                    _R05 = ItemNew()
                    ' The grid row handle of the new line is looked up; if the line is not shown
                    ' in the grid, the item is set on the row directly.
                    _iRow0 = dgvItem.GetRowHandle(List.ItemData.Rows.IndexOf(_R05))
                    With _R05
                        If _iRow0 >= 0 Then
                            dgvItem.SetRowCellValue(_iRow0, "ItemID", r!ItemID)
                        Else
                            !ItemID = r!ItemID
                        End If
                        !BaseAmt = -1 * r!BaseAmtDis
                        !Remark2 = r!MatrixID
                        !Label = "C03"
                    End With

                    ' The amount is negated; a matrix entry with BaseAmtDis 50 gives a line with
                    ' BaseAmt -50, which is then recalculated from BaseAmt.
                    CalcSM.CalcAmt(_R05, "BaseAmt")
                Next
            End If
        End With

        '----------------------------------------------
        flpTools.HidePopup()
Continue0:
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Imports lines from the chosen workbook into List.ItemData, recalculates each line from
    ''' OrglAmt and stamps the default accounts and project on it.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click

        If Not BefSave(1) Then Exit Sub

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False

        '--------------------------------------------------
        Dim frm As New AP_ImportExcel With {.Excel = "SID.xlsx"}
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' On any error, control jumps to ErrLine: the wait form closes and the message is
            ' shown, but HidePopup is skipped. A successful run also falls through ErrLine, where
            ' Err.Number is 0, so no message appears.
            On Error GoTo ErrLine

            JS_WaitFormShow()
            '--------------------------------------------------
            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind
            dgcAcct.DataSource = List.ItemBind

            '--------------------------------------------------
            CalcSM.OrglCalc.OrglID = cmbOrglID.Text
            CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

            For Each r As DataRow In List.ItemData.Rows
                CalcSM.CalcAmt(r, "OrglAmt")

                ' Unlike the document loads, these defaults are written even when they are empty
                ' strings.
                r!OffAcctID = AP_Shared.DefaultSM.OffAcctID
                r!SaleAcctID = AP_Shared.DefaultSM.RetnAcctID
                r!DisAcctID = AP_Shared.DefaultSM.DisAcctID
                r!ProjID = AP_Shared.DefaultSM.ProjID
            Next

            '--------------------------------------------------
            flpTools.HidePopup()
ErrLine:
            JS_WaitFormClose()
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads from the order number typed in the box: the typed text becomes the session ID that
    ''' SO_Load reads from. JS_ErrorValidate returning True stops the load.
    ''' </summary>
    Private Sub btnSOID_Click(sender As Object, e As EventArgs) Handles btnSOID.Click
        If JS_ErrorValidate(txtSOID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        '--------------------------------------------------
        List.SessionID = txtSOID.Text
        Call SO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSIID_Click(sender As Object, e As EventArgs) Handles btnSIID.Click
        If JS_ErrorValidate(txtSIID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        '--------------------------------------------------
        List.SessionID = txtSIID.Text
        Call SI_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Although named for another document, this handles the receipt button and loads by the
    ''' receipt number typed.
    ''' </summary>
    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnIRID.Click
        If JS_ErrorValidate(txtIRID, "") Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        '--------------------------------------------------
        List.SessionID = txtIRID.Text
        Call IR_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Lets the user pick an order in a dialog filtered by customer, OrglID and document date. On
    ''' OK, the chosen entry ID is shown and the dialog's own session ID is used for loading.
    ''' </summary>
    Private Sub txtSOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSOID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False
        Dim _FrmSO As New SM_frmReturnGSO()
        With _FrmSO
            .ObjectID = slkObjectID.Text
            .OrglID = cmbOrglID.Text
            .SODate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtSOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call SO_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtSIID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSIID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False
        Dim _FrmSI As New SM_frmReturnGSI()
        With _FrmSI
            .ObjectID = slkObjectID.Text
            .OrglID = cmbOrglID.Text
            .SIDate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtSIID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call SI_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtIRSID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        If Not BefSave(1) Then Exit Sub

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False
        ' The receipt picker takes no OrglID, unlike the order and invoice pickers.
        Dim _FrmSI As New SM_frmReturnGIR()
        With _FrmSI
            .ObjectID = slkObjectID.Text
            .IRDate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtIRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                Call IR_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' When the FrameID column summary has a non-empty value, lines are saved and commission is
    ''' computed by List.ComSO_Calc(1). Otherwise, or if the save fails, Com_Calc(1) computes it
    ''' locally.
    ''' </summary>
    Private Sub btnCom1_Click(sender As Object, e As EventArgs) Handles btnCom1.Click
        If Not dgvAcct.Columns!FrameID.SummaryItem.HasValue Then GoTo Continue0
        If dgvAcct.Columns!FrameID.SummaryText.Equals("") Then GoTo Continue0

        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then GoTo Continue0

            .ComSO_Calc(1)
            dgcCom.DataSource = List.ComData
        End With
        ' Stops the saved path from falling into the local calculation.
        Exit Sub

Continue0:
        Call Com_Calc(1)
    End Sub
    ''' <summary>
    ''' Same as btnCom1_Click but with commission mode 2.
    ''' </summary>
    Private Sub btnCom2_Click(sender As Object, e As EventArgs) Handles btnCom2.Click
        If Not dgvAcct.Columns!FrameID.SummaryItem.HasValue Then GoTo Continue0
        If dgvAcct.Columns!FrameID.SummaryText.Equals("") Then GoTo Continue0

        With List
            .SessionID = JS_NewID()
            If Not .ItemSave Then GoTo Continue0

            .ComSO_Calc(2)
            dgcCom.DataSource = List.ComData
        End With
        Exit Sub

Continue0:
        Call Com_Calc(2)
    End Sub

#End Region

#Region "Load Form"
    ''' <summary>
    ''' ItemSO_Get adds the order's lines and may return a row whose links fill all three document
    ''' boxes; ListInfo then receives whatever the boxes hold. Each line gets the non-empty default
    ''' accounts and project and is recalculated.
    ''' </summary>
    Private Sub SO_Load()
        JS_WaitFormShow()

        Dim _iRow As Integer = List.ItemData.Rows.Count
        Dim _R As DataRow = List.ItemSO_Get()
        If _R IsNot Nothing Then
            txtSOID.Text = _R!SOID
            txtIRID.Text = _R!RSID
            txtSIID.Text = _R!SIID
        End If
        List.ListInfo(txtSOID.Text, txtIRID.Text, txtSIID.Text)

        '--------------------------------------------------
        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each r As DataRow In List.ItemData.Rows
                With r
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then !OffAcctID = AP_Shared.DefaultSM.OffAcctID
                    If Not AP_Shared.DefaultSM.RetnAcctID.Equals("") Then !SaleAcctID = AP_Shared.DefaultSM.RetnAcctID
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then !DisAcctID = AP_Shared.DefaultSM.DisAcctID
                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then !ProjID = AP_Shared.DefaultSM.ProjID
                End With

                ' The recalculation is chosen by row type. A row with iItem 1 and IsScale True is
                ' recalculated from UnitUM, one with IsScale False from QtyUM1, and a row with
                ' iItem 0 from OrglAmt.
                If r!iItem > 0 Then
                    If CBool(r!IsScale) Then
                        .CalcAmt(r, "UnitUM")
                    Else
                        .CalcQty(r, "QtyUM1")
                    End If
                Else
                    .CalcAmt(r, "OrglAmt")
                End If
            Next
        End With

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind
        dgcCom.DataSource = List.ComData

        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Same flow as SO_Load for an invoice, except that commission rows are also fetched, and only
    ''' the return sales account default is applied.
    ''' </summary>
    Private Sub SI_Load()
        JS_WaitFormShow()

        Dim _iRow As Integer = List.ItemData.Rows.Count
        Dim _R As DataRow = List.ItemSI_Get()
        If _R IsNot Nothing Then
            txtSOID.Text = _R!SOID
            txtIRID.Text = _R!RSID
            txtSIID.Text = _R!SIID
        End If
        List.ListInfo(txtSOID.Text, txtIRID.Text, txtSIID.Text)

        '--------------------------------------------------
        List.ComSI_Get()
        CalcSM.OrglCalc.OrglID = cmbOrglID.Text
        CalcSM.OrglCalc.OrglRate = nudOrglRate.Value

        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value

            For Each r As DataRow In List.ItemData.Rows
                With r
                    If Not AP_Shared.DefaultSM.RetnAcctID.Equals("") Then !SaleAcctID = AP_Shared.DefaultSM.RetnAcctID
                End With

                If r!iItem > 0 Then
                    If CBool(r!IsScale) Then
                        .CalcAmt(r, "UnitUM")
                    Else
                        .CalcQty(r, "QtyUM1")
                    End If
                Else
                    .CalcAmt(r, "OrglAmt")
                End If
            Next
        End With

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind
        dgcCom.DataSource = List.ComData

        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' Same flow as SO_Load for a receipt. The commission grid is not rebound here.
    ''' </summary>
    Private Sub IR_Load()
        JS_WaitFormShow()

        Dim _iRow As Integer = List.ItemData.Rows.Count
        Dim _R As DataRow = List.ItemIR_Get()
        If _R IsNot Nothing Then
            txtSOID.Text = _R!SOID
            txtIRID.Text = _R!RSID
            txtSIID.Text = _R!SIID
        End If
        List.ListInfo(txtSOID.Text, txtIRID.Text, txtSIID.Text)

        '--------------------------------------------------
        With CalcSM
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each r As DataRow In List.ItemData.Rows
                With r
                    If Not AP_Shared.DefaultSM.OffAcctID.Equals("") Then !OffAcctID = AP_Shared.DefaultSM.OffAcctID
                    If Not AP_Shared.DefaultSM.RetnAcctID.Equals("") Then !SaleAcctID = AP_Shared.DefaultSM.RetnAcctID
                    If Not AP_Shared.DefaultSM.DisAcctID.Equals("") Then !DisAcctID = AP_Shared.DefaultSM.DisAcctID
                    If Not AP_Shared.DefaultSM.ProjID.Equals("") Then !ProjID = AP_Shared.DefaultSM.ProjID
                End With

                If r!iItem > 0 Then
                    If CBool(r!IsScale) Then
                        .CalcAmt(r, "UnitUM")
                    Else
                        .CalcQty(r, "QtyUM1")
                    End If
                Else
                    .CalcAmt(r, "OrglAmt")
                End If
            Next
        End With
        ' Marks the loaded and recalculated values as unchanged, so they count as the rows'
        ' original state rather than pending edits.
        List.ItemData.AcceptChanges()

        dgcItem.DataSource = List.ItemBind
        dgcAcct.DataSource = List.ItemBind

        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' Computes commission in SM_ComGet, which receives the same ItemData and ComData tables as
    ''' List; the grid is rebound afterwards to show the result. Mode 1 or 2 is passed through as
    ''' iCom.
    ''' </summary>
    Private Sub Com_Calc(ByVal _iCom As Byte)
        If Not BefSave(1) Then Exit Sub

        '--------------------------------------------------
        flpTools.Options.CloseOnOuterClick = False
        Dim _COM As New SM_ComGet
        With _COM
            .ItemData = List.ItemData
            .ComData = List.ComData
            .iCom = _iCom
            .ComGet()
        End With

        dgcCom.DataSource = List.ComData
        flpTools.Options.CloseOnOuterClick = True
    End Sub

#End Region

#Region "TextEdit"
    ''' <summary>
    ''' Enter in the invoice box acts like its load button.
    ''' </summary>
    Private Sub txtIRSItxtSIID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSIID.KeyDown
        If e.KeyCode = Keys.Enter Then btnSIID_Click(btnSIID, New EventArgs)
    End Sub
    ''' <summary>
    ''' Enter in the receipt box acts like its load button.
    ''' </summary>
    Private Sub txtIRSID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIRID.KeyDown
        If e.KeyCode = Keys.Enter Then btnISID_Click(btnIRID, New EventArgs)
    End Sub
    ''' <summary>
    ''' Enter in the order box acts like its load button.
    ''' </summary>
    Private Sub txtSOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnSOID_Click(btnSOID, New EventArgs)
    End Sub
#End Region

#Region "Background Worker"
    ''' <summary>
    ''' Runs on a worker thread, so the posting itself is sent to the UI thread by CallPost.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        Call CallPost()
    End Sub
    ''' <summary>
    ''' When called off the UI thread, it re-enters itself through Me.Invoke, which blocks the
    ''' worker until the UI thread has run the body. The wait form is closed before posting starts.
    ''' </summary>
    Private Sub CallPost()
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
            Exit Sub
        End If

        '--------------------------------------------------
        JS_WaitFormClose()
        ' Any exception from EntryPost is caught and shown here, so the worker still completes
        ' normally.
        Try
            ' Posts the entry at List.ListPosition.
            Dev.EntryPost(List.ListPosition)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

End Class
