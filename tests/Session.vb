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

    ''' <summary>Opens a menu code in a new main window, as its menu does, and returns the screen.</summary>
    Public Shared Function Open(code As String) As Form
        For Each old In Application.OpenForms.OfType(Of frmMain).ToArray()
            old.Dispose()
        Next
        Dim main As New frmMain
        main.Show()
        JS_dtAllow = Nothing
        Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
        Application.DoEvents()
        Return main.MdiChildren.Single(Function(f) Not TypeOf f Is AD_frmDashboard)
    End Function

    ''' <summary>A control or component of a screen by its designer name.</summary>
    Public Shared Function Find(Of T)(screen As Control, name As String) As T
        Dim found = screen.Controls.Find(name, True)
        If found.Length > 0 Then Return CType(CObj(found(0)), T)
        Dim member = screen.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If member Is Nothing Then Throw New ArgumentException(name & " is not on " & screen.Name)
        Return CType(member.GetValue(screen), T)
    End Function

    ''' <summary>The lines that a print preview (FR_frmMaster) shows: each label's text, and each table row's cells as the grid shows them.</summary>
    Public Shared Function Printed(preview As Form) As String()
        Dim lines As New List(Of String)
        Dim walk As Action(Of Control) = Sub(c)
                                             If TypeOf c Is Label Then lines.Add(c.Text)
                                             If TypeOf c Is DataGridView Then lines.AddRange(CType(c, DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(If(x.FormattedValue, ""))))))
                                             For Each child As Control In c.Controls
                                                 walk(child)
                                             Next
                                         End Sub
        walk(Find(Of Control)(preview, "prcFastReport"))
        Return lines.ToArray()
    End Function

    ''' <summary>Types a value into a box of the screen and leaves it, as the user does: its bindings take the value.</summary>
    Public Shared Sub Enter(screen As Control, box As String, value As Object)
        Dim ctl = Find(Of Control)(screen, box)
        Dim edit = ctl.GetType().GetProperty("EditValue")
        If edit Is Nothing Then ctl.Text = CStr(value) Else edit.SetValue(ctl, value)
        For Each b As Binding In ctl.DataBindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary>Does what the user does on the screens, and returns the first exception that the window thread reported meanwhile (Nothing with none).</summary>
    Public Shared Function Thrown(act As Action) As Exception
        Dim failed As Exception = Nothing
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) If failed Is Nothing Then failed = e.Exception
        AddHandler Application.ThreadException, handler
        Try
            act()
        Finally
            RemoveHandler Application.ThreadException, handler
        End Try
        Return failed
    End Function

    ''' <summary>Presses a button of the screen (the action bar's btnAdd, btnSave, ...) as the user does.</summary>
    Public Shared Sub Press(screen As Control, button As String)
        Dim pressed = Find(Of Button)(screen, button)
        Assert.True(pressed.Enabled AndAlso pressed.Visible, button & " can't be pressed")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pressed, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Answers every dialog or message box that opens, until disposed, as a user pressing that button.</summary>
    Public Shared Function Answer(result As DialogResult) As IDisposable
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                                       If f.Modal Then f.DialogResult = result
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>
    ''' Opens a report as the user does with the saved columns of its grid's layouts (those whose GridID begins with layout,
    ''' the code by default) moved aside, fills its boxes (fill), presses Grid and hands the grid to check; the columns are
    ''' put back after.
    ''' </summary>
    Public Shared Sub GridWithoutSavedColumns(code As String, check As Action(Of DevExpress.XtraGrid.Views.Grid.GridView), Optional layout As String = Nothing,
                                              Optional grid As String = "dgbGrid", Optional fill As Action(Of Form) = Nothing)
        Dim move = Sub(sql As String)
                       JS_SVR.SqlCmdType = CommandType.Text : JS_SVR.SqlText = sql : JS_SVR.SqlParaClear() : JS_SVR.ExecNonTrans()
                       JS_Funs.JS_GridInfoLoad()
                   End Sub
        layout = If(layout, code)
        move("UPDATE AP_tblGridColu SET GridID = CONCAT('T', GridID) WHERE GridID LIKE '" & layout & "%'")
        Try
            Dim screen As Form = Nothing
            Assert.Null(Thrown(Sub() screen = Open(code)))
            If fill IsNot Nothing Then fill(screen)
            Press(screen, "btnGrid")
            check(Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, grid))
        Finally
            move("UPDATE AP_tblGridColu SET GridID = SUBSTRING(GridID, 2) WHERE GridID LIKE 'T" & layout & "%'")
        End Try
    End Sub
End Class
