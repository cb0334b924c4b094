' Handles a menu click on the dgvItemR grid, using the clicked item's tag either to run a
' norm-status check on the current master record or to open menu MN for the clicked row.
Option Compare Text
Imports Welvotro.Libs
Partial Public Class MM_frmMaster
    Inherits JS_Form

    Private Sub dgvItemR_MenuClick(sender As Object, e As EventArgs) Handles dgvItemR.MenuClick
        ' Clicks without a data row (index below zero) do nothing.
        If sender.RowIndex < 0 Then Return
        Select Case sender.Tag
            Case "MNS"
                Dim NormA As New AP.AP_clsNormStatus
                With NormA
                    .TransID = "MP"
                    .MRowID = txtMRowID.Text
                    .ItemData = List.MasterRData
                    .iNormCheck()
                End With
            Case "MNO"
                Dim MA As New JS_MenuAllow
                With MA
                    .MenuID = "MN"
                    ' ItemID 100, ColorID RED and SizeID L give EntryID "100|RED|L".
                    .EntryID = dgvItemR.GetRowCellValue(sender.RowIndex, "ItemID") & "|" &
                        dgvItemR.GetRowCellValue(sender.RowIndex, "ColorID") & "|" &
                        dgvItemR.GetRowCellValue(sender.RowIndex, "SizeID")
                End With
                AP.AP_Menu.MenuMdi(MA)
        End Select
    End Sub

End Class
