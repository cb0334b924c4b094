' Loads a production order or a receipt into the product form, and passes report parameters and
' posting on to other modules. MO_Load and IR_Load fetch header and detail data through List, set
' a default offset account on every F-detail row, recompute its quantity and cost, then bind the
' three detail grids and show page F. Each load shows a wait form and closes it at a shared error
' label, whether or not an error occurred. Posting starts on the background worker but runs on the
' UI thread through CallPost.
Option Compare Text

Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.AP

Partial Public Class OM_frmProduct
    Inherits Libs.JS_Form

    Private Sub MO_Load()
        On Error GoTo Err_Handler
        Libs.JS_Funs.JS_WaitFormShow()

        List.InfoMO_Get(txtMOID.Text)
        List.ItemMOF_Get()
        For Each x As DataRow In List.ItemFData.Rows
            With x
                .Item("OffAcctID") = AP_Shared.DefaultMM.OffAcctID
                CalcF.CalcQty(x, "QtyUM1")
                CalcF.CalcQty(x, "CostOM")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind

        tabDetail.SelectedTabPage = pageF
' Normal execution also falls through into this label; Err.Number is then 0, so the wait form
' closes and no message appears.
Err_Handler:
        Dim ErrNo As Integer = Err.Number, ErrText As String = Err.Description
        Libs.JS_Funs.JS_WaitFormClose()
        If ErrNo <> 0 Then MessageBox.Show(ErrText)
    End Sub

    Private Sub IR_Load()
        On Error GoTo Err_Handler
        Libs.JS_Funs.JS_WaitFormShow()

        ' The order ID returned here overwrites txtMOID, and InfoIR_Get then reads that new value
        ' together with the receipt ID.
        txtMOID.Text = List.ItemIR_Get()

        List.InfoIR_Get(txtIRID.Text, txtMOID.Text)

        For Each x As DataRow In List.ItemFData.Rows
            With x
                .Item("OffAcctID") = AP_Shared.DefaultOM.OffAcctID
                CalcF.CalcQty(x, "QtyUM1")
                CalcF.CalcQty(x, "CostOM")
            End With
        Next

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind

        tabDetail.SelectedTabPage = pageF
Err_Handler:
        Dim ErrNo As Integer = Err.Number, ErrText As String = Err.Description
        Libs.JS_Funs.JS_WaitFormClose()
        If ErrNo <> 0 Then MessageBox.Show(ErrText)
    End Sub

    Private Sub dgvItemM_MenuClick(sender As Object, e As EventArgs) Handles dgvItemM.MenuClick
        ' sender is late-bound, and a negative row index means the click did not land on a data
        ' row.
        If sender.RowIndex < 0 Then Exit Sub

        Dim drv As DataRow = dgvItemM.GetDataRow(sender.RowIndex)

        Dim Para As New JS_ParaFR
        With Para
            .ReportID = sender.Tag
            .SessionID = JS_Funs.JS_NewID()
            .BranchID = "%"
            .PeriodID = JS_Common.JS_PeriodID
            .SOID = "%"
            .MOID = "%"
            .ObjectID = "%"
            .StageID = "%"
            .ItemID = drv("MItemID")
            .ColorID = drv("MColorID")
            .SizeID = drv("MSizeID")
            .iData = 1
            .iReport = 1
            .iFilter = 0
            .iReturn = 1
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Me.Text & ": " & .ItemID
        End With
        ' Only tag MM83 prints; any other tag builds Para and then does nothing.
        Select Case sender.Tag
            Case "MM83" : MM.MM_Print.MOBalM(Para)
        End Select

    End Sub

    Private Sub RunWorkerStart(sender As Object, e As DoWorkEventArgs) Handles bgrWorker.DoWork
        CallPost()
    End Sub
    Private Sub CallPost()
        ' DoWork runs on a worker thread, so the call re-enters itself on the UI thread before
        ' touching the form or posting.
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d)
        Else
            Libs.JS_Funs.JS_WaitFormClose()
            Try
                Dev.EntryPost(List.ListPosition)
            Catch Ex As Exception
                MessageBox.Show(Ex.Message)
            End Try
        End If
    End Sub

    Public Delegate Sub CallBack()

End Class
