Imports Welvotro.AD

<Collection("Program")>
Public Class ADTests

    <Fact>
    Public Sub BranchList_EditsTheBranchAndItComesBackOnReopen()
        Dim screen = Session.Open("ADB")
        Session.Press(screen, "btnEdit")
        Dim tel = "0" & Now.Ticks Mod 1000000000
        Session.Enter(screen, "txtTel", tel)
        For Each box In {"txtBranchAddr1", "txtPrintLine1", "txtPrintLine2", "txtPrintLine3"}
            Session.Enter(screen, box, "Hà Nội")
        Next
        Session.Press(screen, "btnSave")
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(Session.Open("ADB"), "dgvList")
        Assert.Equal(tel, grid.GetRowCellValue(0, "Tel"))
    End Sub

End Class
