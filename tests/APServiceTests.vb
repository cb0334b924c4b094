Imports Welvotro.AP

''' <summary>AP's outside services (mail, FTP, SMS, the order-exchange API), each reached on its stand-in from stubs/.</summary>
<Collection("Program")>
Public Class APServiceTests
    Implements IDisposable

    Private ReadOnly Services As New List(Of Process)
    Private Answers As IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "aps-" & Guid.NewGuid().ToString("N"))

    <Fact>
    Public Sub EmailDefault_SavesTheCompanyAccountAndItComesBackOnReopen()
        Dim sender = "Kế toán " & Now.Ticks Mod 100000
        OnDialog(Sub(f)
                     Session.Press(f, "btnEdit")
                     Session.Enter(f, "txtEmailSender", sender)
                     Session.Enter(f, "txtEmailAddr", "ketoan@example.com")
                     Session.Enter(f, "txtEmailPass", "secret")
                     Session.Enter(f, "txtEmailHost", "localhost")
                     Session.Enter(f, "nudEmailPort", 2525)
                     Session.Enter(f, "chkIsSSL", False)
                     Session.Press(f, "btnSave")
                 End Sub, "ADE")
        OnDialog(Sub(f)
                     Assert.Equal(sender, Session.Find(Of Control)(f, "txtEmailSender").Text)
                     Assert.Equal("localhost", Session.Find(Of Control)(f, "txtEmailHost").Text)
                     Assert.False(Session.Find(Of DevExpress.XtraEditors.CheckEdit)(f, "chkIsSSL").Checked)
                 End Sub, "ADE")
    End Sub

    <Fact>
    Public Sub Email_SendsTheReportWithItsFileAndItLandsInTheSmtpFolder()
        CompanyMail("ketoan@example.com", "secret")
        StandIn("SmtpService.exe", "2525", Folder & "/mail", "ketoan@example.com", "secret")
        Dim mail = EmailScreen("x@example.com")
        Session.Press(mail, "btnPrint")
        Assert.Equal(DialogResult.OK, mail.DialogResult)
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(Folder & "/mail").Single())
        Assert.Contains("Delivered-To: x@example.com", eml)
        Assert.Contains("Subject: Report APS", eml)
        Assert.Contains("filename=report.txt", eml)
    End Sub

    <Fact>
    Public Sub Email_RefusedByTheServerStaysOpenAndSendsNothing()
        CompanyMail("ketoan@example.com", "wrong")
        StandIn("SmtpService.exe", "2525", Folder & "/mail", "ketoan@example.com", "secret")
        Dim mail = EmailScreen("x@example.com")
        Session.Press(mail, "btnPrint")
        Assert.NotEqual(DialogResult.OK, mail.DialogResult)
        Assert.Empty(IO.Directory.GetFiles(Folder & "/mail"))
    End Sub

    <Fact>
    Public Sub FileAttach_UploadsAFileThatIsListedOnReopenAndDownloadsTheSame()
        StandIn("FtpService.exe", "2121", "welvotro", "welvotro", Folder & "/ftp")
        Dim file = IO.Path.Combine(Folder, "bảng giá.txt")
        IO.File.WriteAllText(file, "giá 100")
        Dim screen = FileAttachScreen("CLI", "APS01")
        Session.Find(Of AP_clsFtpInfo)(screen, "FtpInfo").UploadFile(file)
        screen = FileAttachScreen("CLI", "APS01")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "dgvList")
        Assert.Equal("bảng giá.txt", grid.GetRowCellValue(0, "Name"))
        IO.Directory.CreateDirectory(Folder & "/down")
        Session.Find(Of AP_clsFtpInfo)(screen, "FtpInfo").DownloadFile(Folder & "/down", "bảng giá.txt")
        Assert.Equal("giá 100", IO.File.ReadAllText(Folder & "/down/bảng giá.txt"))
        Assert.True(IO.File.Exists(Folder & "/ftp/Welvotro/CLI/APS01/bảng giá.txt"))
    End Sub

    <Fact>
    Public Sub SmsBrand_SendsTheZaloMessageToTheCustomersNumber()
        StandIn("SmsApiService.exe", "8091", "tok123", Folder & "/sms.json")
        Call New AP_clsSmsBrand With {.BrandName = "APS", .ApiUrl = "http://localhost:8091/", .Token = "tok123", .Type_send = "1",
            .Messages = "Đơn [EntryID]: [Amount]", .ZaloAcctID = "OA1", .ZaloTempID = "T1"}.ListSave()
        Dim screen As New AP_frmSmsBrand2 With {.MenuAllow = New JS_MenuAllow With {.MenuID = "SI"}}
        With screen.MenuAllow.ParaFR
            .EntryID = "BH0001" : .ObjGrpID = "Công ty A" : .OptionText = "1,500,000" : .CustomText = "0901234567"
        End With
        screen.Show()
        Session.Press(screen, "btnAdd")
        Assert.Equal(DialogResult.OK, screen.DialogResult)
        Dim sent = Newtonsoft.Json.Linq.JArray.Parse(IO.File.ReadAllText(Folder & "/sms.json")).Single()
        Assert.Equal("0901234567", CStr(sent("receiver")))
        Assert.Equal("BH0001", CStr(sent("content")("order_code")))
        Assert.Equal("1.500.000", CStr(sent("content")("cost")))
    End Sub

    <Fact>
    Public Sub ApiGet_FetchesTheNewAccountsIntoTheObjectList()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APS01"
        Sql("DELETE o, a FROM CL_tblObjectList o LEFT JOIN CL_tblObjectAddr a ON a.ObjectID = o.ObjectID WHERE o.ObjectID = @ID", id)
        Post("upsertaccounts", "{""accounts"":[{""account_number"":""" & id & """,""account_name"":""Công ty " & id & """,""isCustomer"":true," &
             """account_details"":[{""account_detail_id_crm"":""" & id & "-1"",""name"":""Kho"",""receive_address"":""Hà Nội""}]}]}")
        Dim screen As New CZ_frmApiGetSF With {.MenuAllow = New JS_MenuAllow With {.MenuID = "CLO"}}
        screen.Show()
        Session.Press(screen, "btnPrint")
        Dim row = Sql("SELECT o.ObjectName1, o.IsCustomer, a.Addr FROM CL_tblObjectList o JOIN CL_tblObjectAddr a ON a.ObjectID = o.ObjectID WHERE o.ObjectID = @ID", id).Rows(0)
        Assert.Equal("Công ty " & id, row("ObjectName1"))
        Assert.True(CBool(row("IsCustomer")))
        Assert.Equal("Hà Nội", row("Addr"))
        Assert.Contains(id, Session.Find(Of Control)(screen, "txtOutputJson").Text)
    End Sub

    <Fact>
    Public Sub ApiGet_UpdateFetchesOnlyTheAccountsChangedSinceTheirCreation()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        For Each id In {"APSOLD", "APSOLD", "APSNEW"}
            Post("upsertaccounts", "{""accounts"":[{""account_number"":""" & id & """,""account_name"":""A""}]}")
        Next
        Dim screen As New CZ_frmApiGetSF With {.MenuAllow = New JS_MenuAllow With {.MenuID = "CLO"}}
        screen.Show()
        Session.Enter(screen, "optAction", "update")
        Session.Press(screen, "btnPrint")
        Assert.Contains("APSOLD", Session.Find(Of Control)(screen, "txtOutputJson").Text)
        Assert.DoesNotContain("APSNEW", Session.Find(Of Control)(screen, "txtOutputJson").Text)
    End Sub

#Region "Helpers"
    ''' <summary>Opens a menu code whose screen is a dialog, does the work on it and closes it.</summary>
    Private Shared Sub OnDialog(work As Action(Of Form), code As String)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   f.DialogResult = DialogResult.Abort
                               End Sub
        timer.Start()
        Call New Welvotro.frmMain().Show()
        AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>Starts a stand-in from the build's output (beside the tests, or the repo's out/) and waits until it listens.</summary>
    Private Sub StandIn(exe As String, ParamArray args As String())
        Dim dir = New IO.FileInfo(GetType(APServiceTests).Assembly.Location).Directory
        Dim path = IO.Path.Combine(dir.FullName, exe)
        Do While Not IO.File.Exists(path) AndAlso dir.Parent IsNot Nothing
            dir = dir.Parent
            path = IO.Path.Combine(dir.FullName, "out", exe)
        Loop
        IO.Directory.CreateDirectory(Folder)
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & path & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Services.Add(p)
        p.StandardOutput.ReadLine()
        If Answers Is Nothing Then Answers = Session.Answer(DialogResult.OK)
    End Sub

    Private Shared Sub CompanyMail(address As String, password As String)
        Dim sender As New AP_clsSender With {.AcctType = 8, .Name = "Kế toán", .Address = address, .PassText = password, .Host = "localhost", .Port = 2525, .IsSSL = False}
        Assert.True(sender.User_Save())
    End Sub

    ''' <summary>The e-mail screen as a report's preview opens it: its file, subject and one recipient typed in.</summary>
    Private Function EmailScreen(address As String) As AP_frmEmail
        IO.Directory.CreateDirectory(Folder)
        IO.File.WriteAllText(Folder & "/report.txt", "report")
        Dim mail As New AP_frmEmail With {.File = Folder & "/report.txt"}
        mail.SMTP.Recipient.Subject = "Report APS"
        mail.Show()
        mail.NewRow()
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(mail, "dgvRecipient")
        grid.SetRowCellValue(0, "Name", "X")
        grid.SetRowCellValue(0, "Address", address)
        Return mail
    End Function

    Private Shared Function FileAttachScreen(menuID As String, rowID As String) As Form
        Dim screen As New AP_frmFileAttach With {.MenuID = menuID, .MRowID = rowID}
        screen.Show()
        Application.DoEvents()
        Return screen
    End Function

    Private Shared Sub Post(path As String, json As String)
        Using web As New Net.WebClient
            Dim url = SF_Token.Url()
            Dim token = Newtonsoft.Json.Linq.JObject.Parse(web.UploadString(url & "accesstoken", ""))("accessToken")
            web.Headers("accessToken") = CStr(token)
            web.Encoding = Text.Encoding.UTF8
            web.UploadString(url & path, json)
        End Using
    End Sub

    Private Shared Function Sql(text As String, id As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = text
            .SqlParaClear()
            .SqlParaAdd("@ID", id)
            Return .ReturnDataTable()
        End With
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Answers?.Dispose()
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
        For Each p In Services
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub
#End Region
End Class
