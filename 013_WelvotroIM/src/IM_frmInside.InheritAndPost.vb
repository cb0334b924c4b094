' Loads item rows into the dgcItem grid from a source chosen by data ID, RS number (txtIRSID), SO
' number (txtSOID) or the II fetch, then posts the entry from a background worker. When a mode is
' picked in slkIEmodeID, each loader overlays that mode's project, cost, job and offset-account
' values on every loaded row before binding the grid to List.ItemBind. Each loader wraps its work
' between JS_WaitFormShow and JS_WaitFormClose. Posting starts in the worker's DoWork, moves to
' the UI thread through CallPost, and sends List.ListPosition() to Dev.EntryPost.
Imports System.ComponentModel
Imports Welvotro.Libs

Partial Public Class IM_frmInside
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Matches CallPost's parameterless signature so CallPost can be passed to Invoke.
    ''' </summary>
    Public Delegate Sub CallBack()

#Region " Load "
    Private Sub Inherit_Load(ByVal _DataID As String)

        JS_WaitFormShow()
        List.Inherit_Get(_DataID)

        ' With no mode selected, rows keep their loaded values. With a mode selected, ProjID and
        ' CostID are always overwritten, even with the "" default when the mode lacks them, while
        ' JobID and OffAcctID change only when the mode supplies a non-empty value.
        If Not slkIEmodeID.Text.Equals("") Then
            For Each oRow As DataRow In List.ItemData.Rows
                With oRow
                    ' JobID is replaced only when the mode defines one. Like the other loaders,
                    ' this keeps the loaded JobID when the mode has none.
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                    ' AcceptChanges sets each row's state to Unchanged, so the overlay counts as
                    ' original data rather than pending edits.
                    .AcceptChanges()
                End With
            Next
        End If
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()


    End Sub

    Private Sub RS_Load()

        JS_WaitFormShow()
        ' The SO number comes first and the RS number second, so the RS loader leaves the SO slot
        ' empty; SO_Load does the reverse.
        List.ListInfo("", txtIRSID.Text)
        List.ItemRS_Get()


        If Not slkIEmodeID.Text.Equals("") Then
            For Each oRow As DataRow In List.ItemData.Rows
                With oRow
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                    .AcceptChanges()
                End With
            Next
        End If
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()

    End Sub

    Private Sub SO_Load()

        JS_WaitFormShow()
        List.ListInfo(txtSOID.Text, "")
        List.ItemSO_Get()

        If Not slkIEmodeID.Text.Equals("") Then
            For Each oRow As DataRow In List.ItemData.Rows
                With oRow
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                    .AcceptChanges()
                    ' Quantity is recalculated from QtyUM1 only when a mode is selected, and only
                    ' after AcceptChanges.
                    CalcIM.CalcQty(oRow, "QtyUM1")
                End With
            Next
        End If
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()

    End Sub

#End Region

    Private Sub II_Load()

        JS_WaitFormShow()
        List.ItemII_Get()

        For Each oRow As DataRow In List.ItemData.Rows
            ' Unlike SO_Load, the quantity is recalculated for every row whether or not a mode is
            ' selected, and before the overlay and AcceptChanges.
            CalcIM.CalcQty(oRow, "QtyUM1")
            If Not slkIEmodeID.Text.Equals("") Then
                With oRow
                    .Item("ProjID") = slkIEmodeID.GetColumnValue("ProjID", "")
                    .Item("CostID") = slkIEmodeID.GetColumnValue("CostID", "")
                    If Not slkIEmodeID.GetColumnValue("JobID", "").Equals("") Then .Item("JobID") = slkIEmodeID.GetColumnValue("JobID", "")
                    If Not slkIEmodeID.GetColumnValue("OffAcctID", "").Equals("") Then .Item("OffAcctID") = slkIEmodeID.GetColumnValue("OffAcctID", "")
                    .AcceptChanges()
                End With
            End If
        Next
        dgcItem.DataSource = List.ItemBind
        JS_WaitFormClose()

    End Sub

#Region " Button "
    Private Sub btnIST_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIST.ForeColorChanged

    End Sub

#End Region

#Region " Post "
    Private Sub RunWorkerStart(ByVal sender As System.Object, ByVal e As DoWorkEventArgs) Handles bgrWorker.DoWork
        ' DoWork runs on a worker thread, and CallPost takes care of the move to the UI thread.
        CallPost()

    End Sub

    Private Sub CallPost()

        ' Invoke blocks the worker until CallPost finishes on the UI thread. Return stops the
        ' worker-thread call from posting a second time.
        If Me.InvokeRequired Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
            Return
        End If

        JS_WaitFormClose()
        ' A failed post is shown in a message box and swallowed, so the worker finishes without
        ' reporting an error.
        Try
            Dev.EntryPost(List.ListPosition())
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
