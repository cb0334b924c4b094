Imports Welvotro.AD

<Collection("Program")>
Public Class DataLayerTests

    <Fact>
    Public Sub UserList_SavesVerifiesResetsAndDeletes()
        Dim user = Session.UserAdd("TUSER2", "first", False)
        user.ListLoad(" WHERE (UserID='TUSER2')")
        Assert.Equal(1, user.ListData.Rows.Count)
        Assert.True(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "first"}.VerifiedPass())
        Assert.False(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "second"}.VerifiedPass())
        user.UserPass = "second"
        Assert.True(user.PassReset("TUSER2"))
        Assert.True(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "second"}.VerifiedPass())
        Assert.True(user.ListDel())
        user.ListLoad(" WHERE (UserID='TUSER2')")
        Assert.Equal(0, user.ListData.Rows.Count)
    End Sub

    <Fact>
    Public Sub FailingCall_ReturnsNothingOrFalse()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spNoSuchProcedure"
            .SqlParaClear()
            Assert.Null(.ReturnDataTable())
            Assert.False(.ExecNonTrans())
        End With
    End Sub

End Class
