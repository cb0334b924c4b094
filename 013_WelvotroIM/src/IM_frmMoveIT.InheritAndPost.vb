' Fills this form's item grid from several sources and posts the entry from a background worker.
' The sources are an inherited document, lookups keyed by txtISID or txtIRID, an Excel import, and
' a multi-item picker. Each loader notes the last row index before appending, blanks store and
' location columns on the new rows only, and rebinds dgcItem to List.ItemBind. Handlers that open
' a modal dialog turn off the tool flyout's close-on-outer-click while it is open and turn it back
' on afterwards.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.Libs

Partial Public Class IM_frmMoveIT
    Inherits Welvotro.Libs.JS_Form

    Public Delegate Sub CallBack()

    ''' <summary>
    ''' The dialog receives the transaction, object and document date. On OK, its entry ID fills
    ''' txtIRID and its session ID goes into List, both before IR_Load reads txtIRID.Text.
    ''' </summary>
    Private Sub txtIRID_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIRID.ButtonClick
        flpTools.Options.CloseOnOuterClick = False
        Dim f As New IM_frmMoveGIR
        With f
            .TransID2 = List.Trans.TransID
            .ObjectID = slkObjectID.Text
            .IRDate = cldDocumentDate.DateTime
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtIRID.Text = .MenuAllow.EntryID
                List.SessionID = .SessionID
                IR_Load()
            End If
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub Inherit_Load(_DataID As String)

        JS_WaitFormShow()
        With List.ItemData
            ' LastRow holds the last row index before loading (-1 if the table is empty), so the loop
            ' below clears only the rows this load appends and leaves earlier rows untouched.
            Dim LastRow As Integer = .Rows.Count - 1
            List.Inherit_Get(_DataID)
            'Reset
            For i = LastRow + 1 To .Rows.Count - 1
                Dim f As DataRow = .Rows(i)
                f("StoreID2") = ""
                f("LocalID2") = ""
                ' For example, with 3 rows beforehand and 5 appended, i runs from 3 to 7.
                ' AcceptChanges marks each blanked row unchanged, so the reset is not recorded as
                ' an edit.
                f.AcceptChanges()
            Next
            dgcItem.DataSource = List.ItemBind
        End With
        JS_WaitFormClose()

    End Sub

    Private Sub IS_Load()
        JS_WaitFormShow()
        With List.ItemData
            Dim LastRow As Integer = .Rows.Count - 1
            List.ListInfo("", txtISID.Text)
            List.ItemRS_Get()
            ' Rows come from ListInfo and ItemRS_Get keyed by txtISID, and the columns ending in 2
            ' are cleared, whereas IR_Load clears those ending in 1.
            For i = LastRow + 1 To .Rows.Count - 1
                Dim f As DataRow = .Rows(i)
                f("StoreID2") = ""
                f("LocalID2") = ""
                f.AcceptChanges()
            Next
            dgcItem.DataSource = List.ItemBind
        End With
        JS_WaitFormClose()

    End Sub

    Private Sub IR_Load()
        JS_WaitFormShow()
        With List.ItemData
            Dim LastRow As Integer = .Rows.Count - 1
            List.ListInfo("", txtIRID.Text)
            List.ItemRS_Get()
            For i = LastRow + 1 To .Rows.Count - 1
                Dim f As DataRow = .Rows(i)
                f("StoreID1") = ""
                f("LocalID1") = ""
                f.AcceptChanges()
            Next
            dgcItem.DataSource = List.ItemBind
        End With
        JS_WaitFormClose()
    End Sub

#Region "Excel"
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim f As New AP_ImportExcel With {
            .Excel = "ITD.xlsx"
        }
        ' The data is pulled and the grid rebound only on OK, so cancelling leaves ItemData as it
        ' was.
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            JS_WaitFormShow()
            List.ItemExcel()
            dgcItem.DataSource = List.ItemBind
            JS_WaitFormClose()
        End If
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        flpTools.Options.CloseOnOuterClick = False
        Dim f As New AP_frmItemMulti
        With f
            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem>0)"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim SelectedList As List(Of String) = .SelectedList
                ' Each selected ID gets a new row from ItemNew, and its ItemID is written through
                ' the grid view on the handle of the table's last row, taken as the row just
                ' added.
                For i = 0 To SelectedList.Count - 1
                    ItemNew()
                    dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", SelectedList(i))
                Next
                JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If
            .Dispose()
        End With
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub txtISID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        ' Pressing Enter runs the same path as clicking the lookup button.
        If e.KeyCode = Keys.Enter Then btnISID_Click(btnIS, New EventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' DoWork runs on a worker thread, so CallPost must reach the UI thread before it touches the
    ''' form.
    ''' </summary>
    Private Sub RunWorkerStart(sender As Object, e As DoWorkEventArgs) Handles bgrWorker.DoWork
        Me.CallPost()
    End Sub

    Private Sub CallPost()
        ' Off the UI thread, CallPost re-invokes itself synchronously through Invoke, and the
        ' repeat call takes the Else branch. Any exception from EntryPost is shown in a message
        ' box rather than reaching the worker.
        If Me.InvokeRequired = True Then
            Dim d As New CallBack(AddressOf CallPost)
            If d Is Nothing Then Exit Sub
            Me.Invoke(d, New Object() {})
        Else
            JS_WaitFormClose()
            Try
                Dev.EntryPost(List.ListPosition())
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

End Class
