Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Report form (PM21): the latest purchase price of each item within the period, with the receipt
''' it came from: PM_rptPriceAvg's screen over the procedure PM_rptPriceNearest.
''' </summary>
Public Class PM_rptPriceNearest : Inherits PM_rptPriceAvg
    Public Sub New()
        ProcName = "PM_rptPriceNearest" : Name = "PM_rptPriceNearest" : Text = "Bảng giá mua gần nhất"
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A double click on a data row opens the receipt the price came from.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(MenuAllow)
        End If
    End Sub
End Class
