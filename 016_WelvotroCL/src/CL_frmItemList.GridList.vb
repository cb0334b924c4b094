' Sets up the item list grid to fill the form, applies a band layout keyed by the current menu ID,
' then enables custom selection with the selection column shown first.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Welvotro.CL.CL_BSDataSet
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.Services
Imports Welvotro.SVR

Partial Public Class CL_frmItemList
    Inherits Libs.JS_Form


    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim objBandLayout As JS_BandLayout

        'Khai bao mac dinh
        objBandLayout = New JS_BandLayout
        With objBandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With

        With dgbList
            'Chon 1 cot
            .IsCustomSelection = True
            ' ColVIndex 0 makes the selection column the leftmost visible column in the first
            ' band.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With

    End Sub


End Class
