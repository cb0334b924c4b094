' Adds items picked in a multi-selection dialog to the quote grid, and runs a commission
' calculation over the quote's item data into the commission grid. Both routines switch off the
' tools flyout's close-on-outer-click while they run and switch it back on afterwards.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

Partial Public Class SM_frmQuote
    Inherits Libs.JS_Form

    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click

        flpTools.Options.CloseOnOuterClick = False

        With New AP_frmItemMulti

            .List.ListID = "CLI"
            .List.FilterID = "CLI"
            .List.MenuID = "CLI"
            .List.Except = "(IsLocked=0) AND (iItem NOT IN (3,4,5))"

            If .ShowDialog() = DialogResult.OK Then

                ' A filter typed in the filter row is cleared first, so that the last row is the
                ' appended one.
                dgbItem.ActiveFilter.Clear()
                For i = 0 To .SelectedList.Count - 1
                    ' ItemNew appends a row; its grid handle is taken from the last index of
                    ' List.ItemData, and that row gets the selected ID.
                    ItemNew(1)
                    dgbItem.SetRowCellValue(dgbItem.GetRowHandle(List.ItemData.Rows.Count - 1), "ItemID", .SelectedList(i))
                Next

                Libs.JS_Data.JS_DelRow(List.ItemData, "ItemID", "", 4)
            End If

            .Dispose()
        End With

        flpTools.Options.CloseOnOuterClick = True

    End Sub
    Private Sub Com_Calc(_iCom As Byte)

        ' If BefSave(1) fails, nothing is computed and the flyout option is left untouched.
        If BefSave(1) = False Then
            Exit Sub
        End If

        flpTools.Options.CloseOnOuterClick = False

        With New SM_ComGet
            .ItemData = List.ItemData
            .ComData = List.ComData

            ' The tables and iCom must be set before ComGet runs.
            .iCom = _iCom
            .ComGet()
        End With

        dgcCom.DataSource = List.ComData
        tabDetail.SelectedTabPage = pageCom

        flpTools.HidePopup()
        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
