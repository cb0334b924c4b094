' Exercises the AD data layer against the shared database. A user row is added, loaded through a
' WHERE filter, password-checked, reset and deleted. A setup table is saved with added, changed
' and deleted rows, then reloaded to check each kind. A stored-procedure call that cannot succeed
' must come back as Nothing or False instead of throwing.
Imports Welvotro.AD

<Collection("Program")>
Public Class DataLayerTests

    <Fact>
    Public Sub UserList_SavesVerifiesResetsAndDeletes()
        Dim user = Session.UserAdd("TUSER2", "first", False)
        user.ListLoad(" WHERE (UserID='TUSER2')")
        Assert.Equal(1, user.ListData.Rows.Count)
        ' These fresh objects carry only an ID and a password, so the True or False result can
        ' only come from what is stored for TUSER2.
        Assert.True(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "first"}.VerifiedPass())
        Assert.False(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "second"}.VerifiedPass())
        user.UserPass = "second"
        ' PassReset takes the new password from user.UserPass, so the assignment above must come
        ' first.
        Assert.True(user.PassReset("TUSER2"))
        Assert.True(New AD_clsUserList With {.UserID = "TUSER2", .UserPass = "second"}.VerifiedPass())
        Assert.True(user.ListDel())
        user.ListLoad(" WHERE (UserID='TUSER2')")
        Assert.Equal(0, user.ListData.Rows.Count)
    End Sub

    <Fact>
    Public Sub TableSave_SavesAddedAndChangedRowsAndDeletesDeletedOnes()
        Dim setup As New AP_clsAutoSetup
        setup.DataLoad()
        For Each id In {"TRUN1", "TRUN2"}
            setup.DataList.Rows.Add(id, "A1")
        Next
        Assert.True(setup.DataSave())
        setup.DataLoad()
        setup.DataList.Select("RunID='TRUN1'")(0)("AutoID") = "B2"
        ' Delete on a loaded row marks it Deleted instead of removing it, so DataSave still sees
        ' the row and can delete it from the table.
        setup.DataList.Select("RunID='TRUN2'")(0).Delete()
        Assert.True(setup.DataSave())
        setup.DataLoad()
        Assert.Equal("B2", setup.DataList.Select("RunID='TRUN1'")(0)("AutoID"))
        Assert.Empty(setup.DataList.Select("RunID='TRUN2'"))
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
