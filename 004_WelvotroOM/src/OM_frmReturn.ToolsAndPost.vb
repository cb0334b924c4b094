' Handles the tool actions and loading paths of OM_frmReturn. A tab header button opens a tools
' popup or runs the S, M and V calculations, and the popup's buttons and the MO/IS lookup editors
' fill List's item tables and then rebind the grids. Many actions first check iStatus or
' BefSave(1), give List a SessionID (a new JS_NewID, a dialog's ID, or text from an editor) and
' save the F items before calculating. While a child dialog or load runs, flpTools has
' CloseOnOuterClick turned off and then back on. Posting starts from the bgrWorker DoWork event
' and is marshalled back to the UI thread through the CallBack delegate.
Option Compare Text

Imports Welvotro.Libs.JS_Funs
Imports Welvotro.AP.AP_Shared

Partial Public Class OM_frmReturn
    Inherits Libs.JS_Form

#Region "Declare"
    ''' <summary>
    ''' Parameterless delegate that CallPost wraps itself in, so it can re-run through Invoke on the
    ''' thread that owns the form.
    ''' </summary>
    Public Delegate Sub CallBack()

#End Region

    ''' <summary>
    ''' Opens the scan dialog for menu ID "SB" only when iStatus is above 1 and BefSave(1) passes;
    ''' any other menuid does nothing. Under Option Compare Text this Select Case would also match
    ''' "sb".
    ''' </summary>
    Private Sub SB_Form(menuid As String)
        If (iStatus <= 1) Then Exit Sub
        If BefSave(1) = False Then Exit Sub
        Select Case menuid
            Case "SB"
                Dim frm As New SS.SS_frmIdentityRget()
                With frm
                    .TransIV = MenuAllow.MenuID
                    .MenuAllow = MenuAllow.Clone()
                    .BranchID = cmbBranchID.Text
                    .ObjectID1 = slkObjectID.Text
                    .ObjectID2 = ""
                    .StageID = cmbStageID.Text
                    .SessionID = JS_NewID()
                    .ShowDialog()
                    ' List takes over the dialog's SessionID and reloads only when at least one
                    ' scan was made; zero scans leave the form untouched.
                    If .ScanCount > 0 Then
                        List.SessionID = .SessionID
                        SB_Load()
                    End If
                End With
        End Select
    End Sub

    Private Sub SB_Load()
        ' On error, control jumps to L0, so the wait form closes on both the normal and the
        ' failing path, and only a failure shows the message.
        On Error GoTo L0
        JS_WaitFormShow()

        ' txtMOID is filled from the value ItemSS_Get returns, and that value then drives
        ' InfoMO_Get, so the two calls must stay in this order.
        txtMOID.Text = List.ItemSS_Get
        List.InfoMO_Get(txtMOID.Text)

        ' Each F row gets the default OffAcctID from DefaultMM before CostOM is recalculated for
        ' it.
        For Each row As DataRow In List.ItemFData.Rows
            With row
                .Item("OffAcctID") = DefaultMM.OffAcctID
                CalcF.CalcQty(row, "CostOM")

            End With
        Next

        ' The three grids are given fresh bindings so they show the reloaded tables.
        dgcItemF.DataSource = List.ItemFBind()
        dgcItemS.DataSource = List.ItemSBind()
        dgcItemV.DataSource = List.ItemVBind()

        tabDetail.SelectedTabPage = pageF

L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then MessageBox.Show(Err.Description)
    End Sub

    ''' <summary>
    ''' Dispatches on the header button's Tag. With Option Compare Text the string cases match
    ''' regardless of case, and tags other than these four are ignored.
    ''' </summary>
    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        Select Case e.Button.Tag
            Case "Tool"
                ' The popup is attached to the current tab page and closes on an outer click but
                ' not when its owner hides.
                flpTools.OwnerControl = tabDetail.SelectedTabPage
                flpTools.Options.CloseOnHidingOwner = False
                flpTools.Options.CloseOnOuterClick = True

                ' A second click on the Tool button hides an open popup instead of reopening it.
                If flpTools.IsPopupOpen = True Then
                    flpTools.HidePopup()
                Else
                    flpTools.ShowPopup()

                    ' Buttons enable by status: the MO and IS lookups need iStatus of at least 2
                    ' and their OT2/OT3 entry not disabled by Frw, the balance and sum buttons
                    ' need at least 1, and Price needs more than 1. For example, iStatus 1 leaves
                    ' the lookups and Price off but allows item balance and both sums.
                    txtMOID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("OT2"))
                    btnMOID.Enabled = txtMOID.Enabled
                    txtISID.Enabled = (iStatus >= 2 AndAlso Not Frw.IsDisable("OT3"))
                    btnISID.Enabled = txtISID.Enabled

                    btnExcel.Enabled = txtMOID.Enabled
                    btnItemBal.Enabled = iStatus >= 1
                    btnSumF.Enabled = btnItemBal.Enabled
                    btnSumM.Enabled = btnItemBal.Enabled
                    btnPrice.Enabled = (iStatus > 1)

                    txtMOID.Focus()
                End If
            Case "CalcS"
                ' Each calc case runs only when iStatus is above 1, gets a new SessionID, and
                ' stops without calculating if the F items fail to save.
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageS

                With List
                    .SessionID = JS_NewID()
                    If .ItemFSave() = False Then Exit Sub
                    .ItemSCalc()

                    For Each row As DataRow In List.ItemFData.Rows
                        With row
                            ' Only rows flagged IsScrap get QtyUM1 recalculated after the S calc.
                            If Not .Item("IsScrap") Then Continue For
                            CalcMS.CalcQty(row, "QtyUM1")
                        End With
                    Next
                End With

                dgcItemF.DataSource = List.ItemFBind()
                dgcItemS.DataSource = List.ItemSBind()
                dgcItemV.DataSource = List.ItemVBind()

            Case "CalcM"
                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageM

                With List
                    .SessionID = JS_NewID()
                    If .ItemFSave() = False Then Exit Sub
                    ' The M calc takes its expense account from DefaultOM, and then every M row
                    ' has QtyUM1 recalculated.
                    .ItemMCalc(DefaultOM.ExpAcctID)

                    For Each row As DataRow In List.ItemMData.Rows
                        With row
                            CalcMS.CalcQty(row, "QtyUM1")
                        End With
                    Next
                End With

                dgcItemM.DataSource = List.ItemMBind()
                ' IsChangeF is cleared once the M items are rebuilt. Only the M grid is rebound
                ' here, while the S and V cases rebind F, S and V.
                List.IsChangeF = False

            Case "CalcV"

                If iStatus <= 1 Then Exit Sub
                tabDetail.SelectedTabPage = pageV

                With List
                    .SessionID = JS_NewID()
                    If .ItemFSave() = False Then Exit Sub
                    .ItemVCalc()
                End With

                dgcItemF.DataSource = List.ItemFBind()
                dgcItemS.DataSource = List.ItemSBind()
                dgcItemV.DataSource = List.ItemVBind()

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes prices: after BefSave(1), it saves the F items under a new SessionID, fetches
    ''' prices with ItemOP_Get, recalculates CostOM on every F row and then hides the popup. The
    ''' early exit on a failed save restores CloseOnOuterClick, which was switched off for the
    ''' duration of the work.
    ''' </summary>
    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        With List
            .SessionID = JS_NewID()
            If .ItemFSave() = False Then
                flpTools.Options.CloseOnOuterClick = True
                Exit Sub
            End If
            .ItemOP_Get()
        End With

        For Each row As DataRow In List.ItemFData.Rows
            With row
                CalcF.CalcQty(row, "CostOM")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind()
        dgcItemS.DataSource = List.ItemSBind()
        dgcItemV.DataSource = List.ItemVBind()

        tabDetail.SelectedTabPage = pageF
        flpTools.HidePopup()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Opens the shared sum dialog over the F items, mapping its field names to this table's
    ''' columns.
    ''' </summary>
    Private Sub btnSumF_Click(sender As Object, e As EventArgs) Handles btnSumF.Click
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP.AP_frmItemSum3()
        With frm
            .ItemData = List.ItemFData
            .FldItemID = "FItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "FColorID"
            .FldSizeID = "FSizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"
            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                ' On OK, QtyUM is copied from whichever of QtyUM1, QtyUM2 or QtyUM3 belongs to the
                ' unit that matches UMID. For example, a UMID equal to UMID2 takes QtyUM2, and a
                ' row whose UMID matches none keeps its QtyUM. Equals is used here, so Option
                ' Compare Text does not make this comparison case-insensitive.
                For Each row As DataRow In List.ItemFData.Rows
                    With row
                        If .Item("UMID").Equals(.Item("UMID1")) Then
                            .Item("QtyUM") = .Item("QtyUM1")
                        ElseIf .Item("UMID").Equals(.Item("UMID2")) Then
                            .Item("QtyUM") = .Item("QtyUM2")
                        ElseIf .Item("UMID").Equals(.Item("UMID3")) Then
                            .Item("QtyUM") = .Item("QtyUM3")
                        End If
                    End With
                Next
                List.IsChangeF = True
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Uses the same sum dialog over the M items, keyed on MItemID, MColorID and MSizeID. On OK
    ''' only IsChangeF is cleared, and unlike the F version no QtyUM is copied back.
    ''' </summary>
    Private Sub btnSumM_Click(sender As Object, e As EventArgs) Handles btnSumM.Click
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New AP.AP_frmItemSum3()
        With frm
            .ItemData = List.ItemMData
            .FldItemID = "MItemID"
            .FldItemName = "ItemName1"
            .FldColorID = "MColorID"
            .FldSizeID = "MSizeID"
            .FldUMID1 = "UMID1"
            .FldUMID2 = "UMID2"
            .FldUMID3 = "UMID3"
            .FldQtyUM1 = "QtyUM1"
            .FldQtyUM2 = "QtyUM2"
            .FldQtyUM3 = "QtyUM3"

            .iStatus = iStatus
            If .ShowDialog(Me) = DialogResult.OK Then
                List.IsChangeF = False
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Shows item balances for the page in view: the F page saves F items and any other page saves
    ''' M items. When iStatus is above 1 the save runs under a new SessionID and a failure stops
    ''' here; otherwise nothing is saved and txtMRowID supplies the SessionID.
    ''' </summary>
    Private Sub btnItemBal_Click(sender As Object, e As EventArgs) Handles btnItemBal.Click
        'Check Save
        If (tabDetail.SelectedTabPage Is pageF) Then
            If (iStatus > 1) Then
                List.SessionID = JS_NewID()
                If (List.ItemFSave() = False) Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        Else
            If (iStatus > 1) Then
                List.SessionID = JS_NewID()
                If (List.ItemMSave() = False) Then Exit Sub
            Else
                List.SessionID = txtMRowID.Text
            End If
        End If

        flpTools.Options.CloseOnOuterClick = False
        AP.Func.AP_ShowItemBal(List.SessionID, MenuAllow.MenuID)
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Loads by the typed MO number, which must first pass JS_ErrorValidate; the text itself
    ''' becomes the SessionID.
    ''' </summary>
    Private Sub btnMOID_Click(sender As Object, e As EventArgs) Handles btnMOID.Click
        If JS_ErrorValidate(txtMOID, "") Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        List.SessionID = txtMOID.Text
        MO_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Works like btnMOID_Click for IS: the validated text becomes the SessionID before IS_Load
    ''' runs.
    ''' </summary>
    Private Sub btnISID_Click(sender As Object, e As EventArgs) Handles btnISID.Click
        If JS_ErrorValidate(txtISID, "") Then Exit Sub

        List.SessionID = txtISID.Text

        flpTools.Options.CloseOnOuterClick = False

        IS_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Picks an MO through a lookup dialog seeded with this document's object, stage, wrap flag,
    ''' row ID and date. On OK the chosen entry ID fills txtMOID and the dialog's SessionID is used
    ''' to load it.
    ''' </summary>
    Private Sub txtMOID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMOID.ButtonClick
        If (BefSave(1) = False) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New MM.MM_frmProductGMO

        With frm
            .TransID1 = "OO"
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .StageID = cmbStageID.Text
            .IsWrap = chkIsWrap.Checked
            .MRowID = txtMRowID.Text
            .MODate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtMOID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                MO_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Follows the same pattern for IS, without stage or wrap.
    ''' </summary>
    Private Sub txtISID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        If (BefSave(1) = False) Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False

        Dim frm As New OM_frmReturnGIS
        With frm
            .TransID2 = MenuAllow.MenuID
            .ObjectID = slkObjectID.Text
            .MRowID = txtMRowID.Text
            .ISDate = cldDocumentDate.DateTime

            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IS_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Pressing Enter in the IS editor behaves like clicking its button.
    ''' </summary>
    Private Sub txtISID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnISID_Click(btnISID, New EventArgs())
        End If
    End Sub

    Private Sub txtMOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMOID.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnMOID_Click(btnMOID, New EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Loads the MO in txtMOID: header info first, then the F items, after which each F row gets
    ''' DefaultMM.OffAcctID and has QtyUM1 and then CostOM recalculated. Errors jump to L0 so the
    ''' wait form closes.
    ''' </summary>
    Private Sub MO_Load()
        On Error GoTo L0
        JS_WaitFormShow()

        List.InfoMO_Get(txtMOID.Text)
        List.ItemMOF_Get()

        For Each row As DataRow In List.ItemFData.Rows
            With row
                .Item("OffAcctID") = DefaultMM.OffAcctID
                CalcF.CalcQty(row, "QtyUM1")
                CalcF.CalcQty(row, "CostOM")

            End With

        Next

        dgcItemF.DataSource = List.ItemFBind()
        dgcItemS.DataSource = List.ItemSBind()
        dgcItemV.DataSource = List.ItemVBind()
        tabDetail.SelectedTabPage = pageF
L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then MessageBox.Show(Err.Description)
    End Sub

    ''' <summary>
    ''' Loads from the IS: ItemIS_Get returns the MO number written to txtMOID, which InfoIR_Get
    ''' then reads together with txtISID. F rows here take DefaultOM.OffAcctID rather than
    ''' DefaultMM's.
    ''' </summary>
    Private Sub IS_Load()
        On Error GoTo L0
        JS_WaitFormShow()

        txtMOID.Text = List.ItemIS_Get()
        List.InfoIR_Get(txtISID.Text, txtMOID.Text)
        For Each row As DataRow In List.ItemFData.Rows
            With row
                .Item("OffAcctID") = DefaultOM.OffAcctID
                CalcF.CalcQty(row, "QtyUM1")
                CalcF.CalcQty(row, "CostOM")

            End With
        Next
        dgcItemF.DataSource = List.ItemFBind()
        dgcItemS.DataSource = List.ItemSBind()
        dgcItemV.DataSource = List.ItemVBind()

        tabDetail.SelectedTabPage = pageF

L0:
        JS_WaitFormClose()
        If Err.Number <> 0 Then MessageBox.Show(Err.Description)
    End Sub

    ''' <summary>
    ''' DoWork runs on a worker thread; CallPost moves the post itself back onto the UI thread.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub

    Private Sub CallPost()
        ' Off the UI thread, CallPost re-enters itself through Invoke, which blocks the worker
        ' until the UI-thread call ends. On the UI thread it closes the wait form and posts the
        ' current List position through Dev.EntryPost, showing any exception's message instead of
        ' letting it escape.
        If InvokeRequired Then
            Dim cb As New CallBack(AddressOf CallPost)
            If cb Is Nothing Then Exit Sub
            Invoke(cb, New Object() {})
        Else
            JS_WaitFormClose()
            Try
                Dev.EntryPost(List.ListPosition)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

End Class
