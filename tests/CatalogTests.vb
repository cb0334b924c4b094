Imports Welvotro.CL

<Collection("Program")>
Public Class CatalogTests

    <Fact>
    Public Sub AccountList_SavesFindsAndDeletesAnAccount()
        Dim accounts As New CL_clsAccountList With {.iSave = 2}
        accounts.ListLoad("")
        Dim row = accounts.ListAdd()
        row("AccountID") = "T9991" : row("AccountName1") = "Tiền thử" : row("iAccount") = 1
        Assert.True(accounts.ListSave())
        accounts.ListLoad(" WHERE (AccountID='T9991')")
        Assert.Equal("Tiền thử", accounts.ListData.Rows(0)("AccountName1"))
        Assert.True(accounts.ListDel())
        accounts.ListLoad(" WHERE (AccountID='T9991')")
        Assert.Equal(0, accounts.ListData.Rows.Count)
    End Sub

End Class
