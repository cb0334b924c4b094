' Handles the invoice toolbar actions that reload item lines: recalculating prices under a fresh
' session, loading lines by an entered or picked ID, and posting the entry from a background
' worker. Each of the three toolbar handlers first runs BefSave(1). Each keeps the popup open
' during its work and re-enables close-on-outer-click afterwards.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Partial Public Class OM_frmInvoice
    Inherits JS_Form

    ''' <summary>
    ''' Lets CallPost re-invoke itself on the UI thread.
    ''' </summary>
    Public Delegate Sub CallBack()

    '-----------------------------------------------------------------------------------------------------------------------------
    '-- Xử lý Control
    Private Sub btnPrice_Click(sender As Object, e As EventArgs) Handles btnPrice.Click
        If Not BefSave(1) Then Return '-- Kiểm tra trước khi cập nghật
        flpTools.Options.CloseOnOuterClick = False

        With List
            ' A new session ID is set before ItemSave; if saving fails, the grid is not reloaded.
            .SessionID = JS_NewID()
            If .ItemSave Then
                '-- nạp lại mã lưu
                .ItemOP_Get()

                ' Every reloaded row has its quantities recalculated in "CostOM" mode before
                ' rebinding.
                For Each dr As DataRow In List.ItemData.Rows
                    Calc.CalcQty(dr, "CostOM")
                Next

                dgcItem.DataSource = List.ItemData
                flpTools.HidePopup()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnOFID_Click(sender As Object, e As EventArgs) Handles btnOFID.Click
        If Not BefSave(1) Then Return '-- Kiểm tra trước khi cập nghật
        If JS_ErrorValidate(txtOFID, "") Then Return

        flpTools.Options.CloseOnOuterClick = False

        ' The typed ID becomes the session ID that OF_Load reads lines under.
        List.SessionID = txtOFID.Text
        OF_Load()

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtOFID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOFID.KeyDown
        ' Enter goes through the button handler, so the same checks apply.
        If e.KeyCode = Keys.Enter Then btnOFID_Click(btnOFID, New EventArgs())
    End Sub

    ''' <summary>
    ''' Wired to txtOFID's button, not a PIID box; the picker's entry ID and session ID drive the
    ''' load.
    ''' </summary>
    Private Sub txtPIID_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOFID.ButtonClick
        If Not BefSave(1) Then Return '-- Kiểm tra trước khi cập nghật
        flpTools.Options.CloseOnOuterClick = False

        With New OM_frmInvoiceGOF
            .iData = cmbiData.Text
            .ObjectID = slkObjectID.Text
            .OFDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text

            If .ShowDialog(Me) = DialogResult.OK Then
                txtOFID.Text = .MenuAllow.EntryID

                List.SessionID = .SessionID
                OF_Load()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub OF_Load()
        JS_WaitFormShow()
        '-- Thong tin chung
        List.InfoOF_Get(txtOFID.Text)
        List.ItemOF_Get()

        dgcItem.DataSource = List.ItemData
        ' The object selector is locked once lines are loaded.
        slkObjectID.Enabled = False
        JS_WaitFormClose()
    End Sub

    '-- Ghi du lieu giao dien
    Private Sub RunWorkerStart(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgrWorker.DoWork
        ' DoWork runs off the UI thread, so CallPost marshals itself back.
        CallPost()
    End Sub
    Private Sub CallPost()
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then
                Return
            End If
            ' Invoke waits for the UI-thread run; Exit Sub stops a second, cross-thread run.
            Me.Invoke(d, New Object() {})
            Exit Sub
        End If
        JS_WaitFormClose()
        '--
        Try
            Dev.EntryPost(List.ListPosition())
        Catch ex As Exception
            ' Posting errors are shown here instead of reaching the worker.
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
