' Drives the form's source-document lookups (IS, PI, PO) and its posting step. Picker dialogs or
' the Enter key lead into one of three loaders. Each loader passes the current IDs to
' List.ListInfo, recomputes every item row with Calc using the current cmbOrglID and nudOrglRate,
' then binds both grids to List.ItemBind. Posting starts from the background worker's DoWork and
' is marshalled onto the UI thread before Dev.EntryPost is called.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.AP.clsControl
Imports Welvotro.AP.clsField
Imports Welvotro.AP.clsForm
Imports Welvotro.AP.clsToolbar
Imports Welvotro.CL
Imports Welvotro.EV
Imports Welvotro.Libs
Imports Welvotro.SS
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class PM_frmReturn
    Inherits JS_Form

    Public Delegate Sub CallBack()

    ''' <summary>
    ''' Runs only when BefSave(1) returns True. Outer-click closing of the tools flyout is turned
    ''' off while the modal dialog is open and turned back on afterwards. On OK, the entry ID and
    ''' session ID are copied into txtISID and List before IRS_Load runs, because that loader reads
    ''' both.
    ''' </summary>
    Private Sub txtISID_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtISID.ButtonClick
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim ff As New PM_frmReturnGIS
        With ff
            .ObjectID = slkObjectID.Text
            .ISDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtISID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IRS_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Follows the same flow as the IS picker, but the dialog also receives cmbOrglID's text, and
    ''' OK leads to PI_Load.
    ''' </summary>
    Private Sub txtPIID_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtPIID.ButtonClick
        If BefSave(1) = False Then Exit Sub
        flpTools.Options.CloseOnOuterClick = False
        Dim ff As New PM_frmReturnGPI
        With ff
            .ObjectID = slkObjectID.Text
            .OrglID = cmbOrglID.Text
            .PIDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = DialogResult.OK Then
                txtPIID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                PI_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Although the handler name says IRS, it handles txtISID. Enter forwards to btnISID_Click as
    ''' if that button were clicked.
    ''' </summary>
    Private Sub txtIRSID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        If e.KeyCode = Keys.Enter Then btnISID_Click(btnISID, New EventArgs)
    End Sub

    Private Sub txtPIID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPIID.KeyDown
        If e.KeyCode = Keys.Enter Then btnPIID_Click(btnPIID, New EventArgs)
    End Sub

    Private Sub txtPOID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPOID.KeyDown
        If e.KeyCode = Keys.Enter Then btnPOID_Click(btnPOID, New EventArgs)
    End Sub

    ''' <summary>
    ''' ListInfo must receive the current IDs before ItemPO_Get fetches rows. Calc must get the
    ''' current ID and rate before CalcQty recomputes each row from QtyUM1.
    ''' </summary>
    Private Sub PO_Load()
        JS_WaitFormShow()
        '----------------------------------------------------
        List.ListInfo(txtPOID.Text, txtISID.Text, txtPIID.Text)
        List.ItemPO_Get()
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                .CalcQty(dr, "QtyUM1", True)
            Next
        End With
        ' AcceptChanges marks the recomputed rows Unchanged, so values produced by loading are not
        ' treated as pending edits.
        List.ItemData.AcceptChanges()
        ' Both grids share one binding source, so they show the same rows and current position.
        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
        '----------------------------------------------------
        JS_WaitFormClose()
    End Sub

    Private Sub IRS_Load()
        JS_WaitFormShow()
        '----------------------------------------------------
        txtPOID.Text = List.ItemIS_Get
        List.ListInfo(txtPOID.Text, txtISID.Text, txtPIID.Text)
        '
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                .CalcQty(dr, "QtyUM1", True)
            Next
        End With
        List.ItemData.AcceptChanges()
        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
        '----------------------------------------------------
        JS_WaitFormClose()
    End Sub

    Private Sub PI_Load()
        JS_WaitFormShow()
        '----------------------------------------------------
        List.ListInfo(txtPOID.Text, txtISID.Text, txtPIID.Text)
        ' Unlike IRS_Load, the rows are fetched only after ListInfo has the IDs.
        List.ItemPI_Get()
        '
        With Calc
            .OrglCalc.OrglID = cmbOrglID.Text
            .OrglCalc.OrglRate = nudOrglRate.Value
            For Each dr As DataRow In List.ItemData.Rows
                .CalcQty(dr, "QtyUM1", True)
            Next
        End With
        List.ItemData.AcceptChanges()
        dgcItem.DataSource = List.ItemBind
        dgcTax.DataSource = List.ItemBind
        '----------------------------------------------------
        JS_WaitFormClose()
    End Sub

    ''' <summary>
    ''' DoWork runs on a worker thread, and CallPost handles the switch to the UI thread.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub

    ''' -------------------------------------------------------------------
    ''' <summary>Gọi hàm Delegate.</summary>
    ''' -------------------------------------------------------------------
    Private Sub CallPost()
        ' On the worker thread, the method re-invokes itself synchronously through Invoke, so the
        ' second pass takes the Else branch. The worker stays blocked until posting finishes.
        If Me.InvokeRequired = True Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Invoke(d)
        Else
            JS_WaitFormClose()
            ' Exceptions from EntryPost are shown in a message box owned by the form instead of
            ' escaping to the worker.
            Try
                Dev.EntryPost(List.ListPosition)
            Catch ex As Exception
                XtraMessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End If
    End Sub
End Class
