Imports Welvotro.AD

''' <summary>
''' The session the tests run in: the program's own log-in, behind the start's licence check, on
''' the database that db/setup created. One collection, so the tests share the globals in turn.
''' </summary>
<CollectionDefinition("Program")>
Public Class Session
    Implements ICollectionFixture(Of Session)

    Public Sub New()
        JS_DesignMode = False
        JS_SVR.Svr.IsShowEx = False
        If Not frmLogin.LogIn("ADMIN", "admin123") Then Throw New InvalidOperationException("The seeded administrator can't log in: run db/setup.")
        Program.SetupLoad()
    End Sub

    ''' <summary>Saves a new user through AD_clsUserList, as the user list screen does.</summary>
    Public Shared Function UserAdd(userID As String, password As String, isAdmin As Boolean) As AD_clsUserList
        Call New AD_clsUserList With {.UserID = userID}.ListDel()
        Dim users As New AD_clsUserList With {.UserPass = password, .iSave = 2}
        users.ListLoad("")
        Dim row = users.ListAdd()
        row("UserID") = userID : row("UserName") = userID : row("IsAdmin") = isAdmin : row("IsLocked") = False
        If Not users.ListSave() Then Throw New InvalidOperationException("AD_spUserList_Save failed")
        users.UserID = userID
        Return users
    End Function
End Class
