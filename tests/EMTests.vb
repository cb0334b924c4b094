Imports Welvotro.EM

<Collection("Program")>
Public Class EMTests

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Value(sql As String) As Object
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Dim t As DataTable = .ReturnDataTable
            Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
        End With
    End Function

    ''' <summary>The screen's list class (its List member).</summary>
    Private Shared Function ListOf(Of T)(screen As Form) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim f = screen.GetType().GetField("List", flags)
        If f IsNot Nothing Then Return CType(f.GetValue(screen), T)
        Return CType(screen.GetType().GetProperty("List", flags).GetValue(screen), T)
    End Function

    <Fact>
    Public Sub Service_SavedOnItsScreenIsListedOnReopen()
        Exec("DELETE FROM EM_tblService WHERE ServiceID = 'T9SV'")
        Dim screen = Session.Open("EJL")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtServiceID", "T9SV")
        Session.Enter(screen, "txtServiceName1", "Thay dầu thử")
        Session.Press(screen, "btnSave")
        Assert.Equal("Thay dầu thử", Value("SELECT ServiceName1 FROM EM_tblService WHERE ServiceID = 'T9SV'"))
        Dim again = ListOf(Of EM_clsService)(Session.Open("EJL"))
        Assert.Contains(again.ListData.Rows.Cast(Of DataRow), Function(r) CStr(r("ServiceID")) = "T9SV")
    End Sub

    <Fact>
    Public Sub Work_StepsSavedWithTheJobReplaceItsOldStepsOnReopen()
        Exec("DELETE FROM EM_tblWorkDetail WHERE WorkID = 'T9WK'")
        Exec("DELETE FROM EM_tblWork WHERE WorkID = 'T9WK'")
        Exec("INSERT IGNORE INTO EM_tblService (ServiceID, ServiceName1) VALUES ('T9S1', 'Vệ sinh'), ('T9S2', 'Kiểm tra')")
        Dim work As New EM_clsWork With {.MenuID = "EWL", .iSave = 2}
        work.ListLoad(" WHERE (WorkID='T9WK')")
        Dim job = work.ListAdd()
        job("WorkID") = "T9WK" : job("WorkName1") = "Bảo dưỡng tháng"
        work.DetailLoad()
        work.ItemLoad()
        Dim stepRow = work.DetailNew()
        stepRow("ServiceID") = "T9S1" : stepRow("Duration") = 1.5
        work.SessionID = JS_NewID()
        Assert.True(work.DetailSave() AndAlso work.ItemSave() AndAlso work.ListSave())
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM EM_tblWorkDetail WHERE WorkID = 'T9WK' AND ServiceID = 'T9S1' AND SessionID = ''")))

        ' A second save of the job puts the steps on screen in place of the saved ones.
        work.iSave = 3
        work.DetailData.Rows(0)("ServiceID") = "T9S2"
        work.SessionID = JS_NewID()
        Assert.True(work.DetailSave() AndAlso work.ItemSave() AndAlso work.ListSave())
        work.DetailLoad()
        Assert.Equal({"T9S2"}, work.DetailData.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ServiceID"))).ToArray())
        Assert.Equal("Kiểm tra", work.DetailData.Rows(0)("ServiceName1"))
    End Sub
End Class
