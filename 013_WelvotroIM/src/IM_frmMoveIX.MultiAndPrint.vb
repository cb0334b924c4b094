' Adds items picked in a multi-select dialog to the item grid, runs the ISID lookup when Enter is
' pressed in its text box, and opens a report for the list row whose menu was clicked. The
' multi-add turns off close-on-outer-click for the tools flyout while the dialog is open and turns
' it back on afterwards.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.SS
Imports Welvotro.CL
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class IM_frmMoveIX
    Inherits Libs.JS_Form


    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        ' Clicks in the modal picker would otherwise count as outer clicks and could close the
        ' flyout.
        flpTools.Options.CloseOnOuterClick = False
        Dim frm As New AP_frmItemMulti
        With frm.List
            .ListID = "CLI"
            .FilterID = "CLI"
            .MenuID = "CLI"
            .Except = "(IsLocked=0) AND (iItem>0)"
        End With
        If frm.ShowDialog() = DialogResult.OK Then
            Dim oItem As List(Of String) = frm.SelectedList
            For i As Integer = 0 To oItem.Count - 1
                ItemNew()
                ' ItemNew appends a row, so the newest row is at Count - 1 (three rows gives index
                ' 2), and the picked ItemID goes into that row.
                dgvItem.SetRowCellValue(dgvItem.GetRowHandle(List.ItemData.Rows.Count() - 1), "ItemID", oItem(i))
            Next
            Call JS_DelRow(List.ItemData, "ItemID", "", 4)
        End If
        frm.Dispose()
        frm = Nothing
        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub txtISID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtISID.KeyDown
        If e.KeyCode = Keys.Enter Then btnISID_Click(btnISID, New EventArgs)
    End Sub

    Private Sub dgvList_MenuClick(sender As Object, e As EventArgs) Handles dgvList.MenuClick
        ' A negative RowIndex means no data row was under the menu, so there is no row to read.
        If sender.RowIndex < 0 Then Exit Sub
        Dim row As DataRow = dgvList.GetDataRow(sender.RowIndex)
        Dim klsFR As New JS_ParaFR
        With klsFR
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            .Date1 = cldDocumentDate.DateTime
            .Date2 = JS_EndDate
            .BranchID = row("BranchID")
            .EntryID = row("DocumentID")
            .iFilter = 1
            .iReturn = 2
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt
            .OptionText = Me.Text & ": " & .EntryID
        End With
        ' Only the IM16 tag opens a report, and other tags do nothing here.
        Select Case sender.Tag
            Case "IM16" : IM_IXTrial(klsFR)
        End Select
    End Sub

End Class
