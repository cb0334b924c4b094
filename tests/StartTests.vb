' Checks start-up through the shared JS_ globals: logging in fills the login, admin, branch and
' period values, menu rights are read per user by AllowGet, and screens open as MDI children of
' the main window. Cached JS_dt tables are cleared before the checks that read them.
Imports Welvotro.AD

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub LogIn_TakesTheSeededAdministratorAndRefusesAWrongOrEmptyPassword()
        Assert.False(frmLogin.LogIn("ADMIN", "wrong"))
        Assert.False(frmLogin.LogIn("ADMIN", ""))
        ' A lower-case ID still logs in, and JS_LoginID keeps it as ADMIN.
        Assert.True(frmLogin.LogIn("admin", "admin123"))
        Assert.Equal("ADMIN", JS_LoginID)
        Assert.True(JS_IsAdmin)
        Assert.Equal("CN01", JS_BranchID)
        ' The period is the login date's year and month, written as yyyy/MM.
        Assert.Equal(JS_CurrentDate.ToString("yyyy/MM"), JS_PeriodID)
    End Sub

    <Fact>
    Public Sub MenuRight_IsRefusedToAUserWithoutItAndGivenToTheAdministrator()
        Session.UserAdd("TUSER1", "pass1", False)
        ' Cleared before each AllowGet, so the two users' lookups don't share cached rights.
        JS_dtAllow = Nothing
        Dim denied As New JS_MenuAllow With {.MenuID = "CLA", .UserID = "TUSER1", .BranchID = "CN01"}
        denied.AllowGet()
        Assert.False(denied.IsRun)
        JS_dtAllow = Nothing
        Dim allowed As New JS_MenuAllow With {.MenuID = "CLA", .UserID = "ADMIN", .BranchID = "CN01"}
        allowed.AllowGet()
        Assert.True(allowed.IsRun)
        Assert.Equal("CL", allowed.ModuleID)
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsTheMenuAndOpensACodeInside()
        Dim screen = Session.Open("ADB")
        Assert.IsType(Of AD_frmBranchList)(screen)
        Assert.Same(screen.MdiParent, JS_MainForm)
        Assert.True(CType(JS_MainForm, frmMain).Controls.OfType(Of AD_ucMenu).Any())
    End Sub

    <Fact>
    Public Sub SetupLoad_LoadsTheSharedListsThatIstAndDzaReadOpenedFirst()
        For Each code In {"IST", "DZA"}
            ' The six shared lists are emptied so each screen opens on lists that SetupLoad alone
            ' filled.
            JS_dtItem = Nothing : JS_dtOrgl = Nothing : JS_dtAcct = Nothing : JS_dtProj = Nothing : JS_dtJob = Nothing : JS_dtCost = Nothing
            Program.SetupLoad()
            Assert.Null(Session.Thrown(Sub() Session.Open(code).Dispose()))
        Next
    End Sub

End Class
