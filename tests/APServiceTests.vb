' Exercises AP's mail, FTP, SMS and order-exchange features against local service processes that
' StandIn starts from the build output. These processes write what they receive to files under a
' temporary folder unique to each test, and the tests read those files (a mail folder, sms.json,
' api.json) to check what was sent. The exchange tests first seed the local service with Post,
' then open a sales screen and click its "SF" header button through ThroughSF, and either read
' back the database rows or read the record the service keeps, through Sent. xUnit creates a new
' instance for each test, so Dispose runs after every test. It closes the forms, stops the
' processes, restores the company setting and deletes the folder.
Imports Welvotro.AP

''' <summary>AP's outside services (mail, FTP, SMS, the order-exchange API), each reached on its stand-in from stubs/.</summary>
<Collection("Program")>
Public Class APServiceTests
    Implements IDisposable

    ''' <summary>
    ''' Every process started by StandIn, kept so that Dispose can kill the ones still running.
    ''' </summary>
    Private ReadOnly Services As New List(Of Process)
    ''' <summary>
    ''' The automatic answering set up by the first StandIn; ThroughSF ends it before an exchange
    ''' screen opens, and Dispose ends it otherwise.
    ''' </summary>
    Private Answers As IDisposable
    ''' <summary>
    ''' The company setting as it was when the test began; ThroughSF overwrites it with "TDP" and
    ''' Dispose restores it.
    ''' </summary>
    Private ReadOnly CZID As String = SetupAD.CZID
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "aps-" & Guid.NewGuid().ToString("N"))

    <Fact>
    Public Sub EmailDefault_SavesTheCompanyAccountAndItComesBackOnReopen()
        ' The sender name varies with the clock, so the value read back on reopen must be the one
        ' just saved, not one left by an earlier run.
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
        ' The mail server is started with the credentials that CompanyMail saves and writes every
        ' message it accepts as a file under Folder/mail.
        StandIn("SmtpService.exe", "2525", Folder & "/mail", "ketoan@example.com", "secret")
        Dim mail = EmailScreen("x@example.com")
        Session.Press(mail, "btnPrint")
        Assert.Equal(DialogResult.OK, mail.DialogResult)
        ' Single requires exactly one message file, so a duplicate send also fails the test.
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(Folder & "/mail").Single())
        Assert.Contains("Delivered-To: x@example.com", eml)
        Assert.Contains("Subject: Report APS", eml)
        Assert.Contains("filename=report.txt", eml)
    End Sub

    <Fact>
    Public Sub Email_RefusedByTheServerStaysOpenAndSendsNothing()
        ' The password saved for the company differs from the one the server accepts, so the send
        ' must be refused.
        CompanyMail("ketoan@example.com", "wrong")
        StandIn("SmtpService.exe", "2525", Folder & "/mail", "ketoan@example.com", "secret")
        Dim mail = EmailScreen("x@example.com")
        Session.Press(mail, "btnPrint")
        Assert.NotEqual(DialogResult.OK, mail.DialogResult)
        Assert.Empty(IO.Directory.GetFiles(Folder & "/mail"))
    End Sub

    <Fact>
    Public Sub FileAttach_UploadsAFileThatIsListedOnReopenAndDownloadsTheSame()
        ' The FTP process gets a user, a password and its root folder; uploaded files are stored
        ' under that root.
        StandIn("FtpService.exe", "2121", "welvotro", "welvotro", Folder & "/ftp")
        Dim file = IO.Path.Combine(Folder, "bảng giá.txt")
        IO.File.WriteAllText(file, "giá 100")
        Dim screen = FileAttachScreen("CLI", "APS01")
        Session.Find(Of AP_clsFtpInfo)(screen, "FtpInfo").UploadFile(file)
        ' A fresh screen is opened so the file list comes from the server, not from the screen
        ' that uploaded.
        screen = FileAttachScreen("CLI", "APS01")
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "dgvList")
        Assert.Equal("bảng giá.txt", grid.GetRowCellValue(0, "Name"))
        IO.Directory.CreateDirectory(Folder & "/down")
        Session.Find(Of AP_clsFtpInfo)(screen, "FtpInfo").DownloadFile(Folder & "/down", "bảng giá.txt")
        Assert.Equal("giá 100", IO.File.ReadAllText(Folder & "/down/bảng giá.txt"))
        ' On the server side the file lands under a folder path built from the menu ID and the row
        ' ID.
        Assert.True(IO.File.Exists(Folder & "/ftp/Welvotro/CLI/APS01/bảng giá.txt"))
    End Sub

    <Fact>
    Public Sub SmsBrand_SendsTheZaloMessageToTheCustomersNumber()
        StandIn("SmsApiService.exe", "8091", "tok123", Folder & "/sms.json")
        ' Saves the brand settings that the SMS screen reads, including the message template with
        ' its [EntryID] and [Amount] placeholders.
        Call New AP_clsSmsBrand With {.BrandName = "APS", .ApiUrl = "http://localhost:8091/", .Token = "tok123", .Type_send = "1",
            .Messages = "Đơn [EntryID]: [Amount]", .ZaloAcctID = "OA1", .ZaloTempID = "T1"}.ListSave()
        Dim screen As New AP_frmSmsBrand2 With {.MenuAllow = New JS_MenuAllow With {.MenuID = "SI"}}
        With screen.MenuAllow.ParaFR
            ' EntryID is expected as order_code, OptionText as cost and CustomText as the receiver
            ' number.
            .EntryID = "BH0001" : .ObjGrpID = "Công ty A" : .OptionText = "1,500,000" : .CustomText = "0901234567"
        End With
        screen.Show()
        Session.Press(screen, "btnAdd")
        Assert.Equal(DialogResult.OK, screen.DialogResult)
        Dim sent = Newtonsoft.Json.Linq.JArray.Parse(IO.File.ReadAllText(Folder & "/sms.json")).Single()
        Assert.Equal("0901234567", CStr(sent("receiver")))
        Assert.Equal("BH0001", CStr(sent("content")("order_code")))
        ' The amount goes in as "1,500,000" and is expected out with dots as thousand separators:
        ' "1.500.000".
        Assert.Equal("1.500.000", CStr(sent("content")("cost")))
    End Sub

    <Fact>
    Public Sub ApiGet_FetchesTheNewAccountsIntoTheObjectList()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APS01"
        ' Removes the account and its addresses first, so any row found afterwards must have come
        ' from the fetch.
        Sql("DELETE o, a FROM CL_tblObjectList o LEFT JOIN CL_tblObjectAddr a ON a.ObjectID = o.ObjectID WHERE o.ObjectID = @ID", id)
        Post("upsertaccounts", "{""accounts"":[{""account_number"":""" & id & """,""account_name"":""Công ty " & id & """,""isCustomer"":true," &
             """account_details"":[{""account_detail_id_crm"":""" & id & "-1"",""name"":""Kho"",""receive_address"":""Hà Nội""}]}]}")
        Dim screen As New CZ_frmApiGetSF With {.MenuAllow = New JS_MenuAllow With {.MenuID = "CLO"}}
        screen.Show()
        Session.Press(screen, "btnPrint")
        ' The inner join needs an address row, so the fetch must also create the address from
        ' account_details.
        Dim row = Sql("SELECT o.ObjectName1, o.IsCustomer, a.Addr FROM CL_tblObjectList o JOIN CL_tblObjectAddr a ON a.ObjectID = o.ObjectID WHERE o.ObjectID = @ID", id).Rows(0)
        Assert.Equal("Công ty " & id, row("ObjectName1"))
        Assert.True(CBool(row("IsCustomer")))
        Assert.Equal("Hà Nội", row("Addr"))
        Assert.Contains(id, Session.Find(Of Control)(screen, "txtOutputJson").Text)
    End Sub

    <Fact>
    Public Sub ApiGet_UpdateFetchesOnlyTheAccountsChangedSinceTheirCreation()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        ' APSOLD is posted twice and APSNEW once, so only APSOLD has changed since it was created
        ' and is the only one that update may return.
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

    <Fact>
    Public Sub ApiGet_FetchesTheProductsIntoTheItemListWithTheirAttributes()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APSI01"
        Sql("DELETE i, a FROM CL_tblItemList i LEFT JOIN SF_tblItemAttr a ON a.ItemID = i.ItemID WHERE i.ItemID = @ID", id)
        ' Item fields are expected as follows: convert_1_2 as Factor1, hs_code as HScode,
        ' fabric_type as L02 and uv as N04.
        Post("upsertproducts", "{""products"":[{""product_code"":""" & id & """,""product_family"":""TP"",""product_name"":""Bao PP"",""sales_unit"":""CAI""," &
             """convert_1_2"":""25"",""hs_code"":""6305"",""Attribute"":{""fabric_type"":""PP dệt"",""uv"":""1.5""}}]}")
        Dim screen As New CZ_frmApiGetSF With {.MenuAllow = New JS_MenuAllow With {.MenuID = "CLI"}}
        screen.Show()
        Session.Press(screen, "btnPrint")
        Dim items = Session.Open("CLI")
        Dim findBar = Session.Find(Of JS_FindBar)(items, "JS_FindBar1")
        ' Filters the item list through its find bar on DataValue, as a user searching for the
        ' code would.
        Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(findBar, "dgvList").SetRowCellValue(0, "DataValue", id)
        Session.Press(findBar, "btnFind")
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(items, "dgbList")
        Assert.Equal("Bao PP", list.GetRowCellValue(0, "ItemName1"))
        Assert.Equal(25D, CDec(list.GetRowCellValue(0, "Factor1")))
        Dim row = Sql("SELECT a.HScode, a.L02, a.N04 FROM SF_tblItemAttr a WHERE a.ItemID = @ID", id).Rows(0)
        Assert.Equal("6305", row("HScode"))
        Assert.Equal("PP dệt", row("L02"))
        Assert.Equal(1.5D, CDec(row("N04")))
    End Sub

    <Fact>
    Public Sub ApiPost_SendsTheItemWithItsAttributes()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APSI02"
        Sql("DELETE i, a FROM CL_tblItemList i LEFT JOIN SF_tblItemAttr a ON a.ItemID = i.ItemID WHERE i.ItemID = @ID", id)
        Sql("INSERT INTO CL_tblItemList (ItemID, ItemName1, ItemGrpID, UMID) VALUES (@ID, 'Bao PE', 'TP', 'CAI')", id)
        ' The attribute columns are filled so the post must map them back: L02 to fabric_type and
        ' N04 to uv.
        Sql("INSERT INTO SF_tblItemAttr (ItemID, L02, N04) VALUES (@ID, 'PE', 2)", id)
        Dim screen As New CZ_frmApiPostSF With {.MenuAllow = New JS_MenuAllow With {.MenuID = "CLI"}}
        screen.MenuAllow.ParaFR.ItemID = id
        screen.Show()
        Session.Press(screen, "btnPrint")
        Dim product = Sent("products", id)
        Assert.Equal("Bao PE", CStr(product("product_name")))
        Assert.Equal("PE", CStr(product("Attribute")("fabric_type")))
        Assert.Equal(2D, CDec(product("Attribute")("uv")))
    End Sub

    <Fact>
    Public Sub SalesOrder_SFButtonFetchesTheOrdersThatTheListShowsWithTheirLines()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APSSO1"
        Sql("DELETE o, d FROM SM_tblOrder o LEFT JOIN SM_tblOrderItem d ON d.MRowID = o.MRowID WHERE o.MRowID = @ID", id)
        ' Each line is 10 × 5,000 = 50,000, the amount the first line must show.
        PostOrder(id, "APSI01", "APSI02")
        FetchOrders("create")
        Dim screen = Session.Open("SO")
        ' The list row is found by MRowID, which equals the posted order_id; its number comes from
        ' order_name, with "DH-" in front of the id.
        Dim list = FocusRow(screen, id)
        Assert.Equal("DH-" & id, list.GetRowCellValue(list.FocusedRowHandle, "OrderID"))
        Dim tabs = Session.Find(Of DevExpress.XtraTab.XtraTabControl)(screen, "tabList")
        tabs.SelectedTabPage = Session.Find(Of DevExpress.XtraTab.XtraTabPage)(screen, "pageDoc")
        Dim lines = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "dgbItem")
        Assert.Equal({"APSI01", "APSI02"}, Enumerable.Range(0, lines.RowCount).Select(Function(r) CStr(lines.GetRowCellValue(r, "ItemID"))))
        Assert.Equal(50000D, CDec(lines.GetRowCellValue(0, "OrglAmt")))
    End Sub

    <Fact>
    Public Sub SalesOrder_SFUpdateReplacesTheLinesOfAChangedOrder()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim id = "APSSO2"
        PostOrder(id, "APSI01", "APSI02")
        FetchOrders("create")
        PostOrder(id, "APSI03")
        FetchOrders("update")
        ' After the update only APSI03 remains, so the lines were replaced rather than added to
        ' the two created before.
        Assert.Equal("APSI03", Sql("SELECT GROUP_CONCAT(d.ItemID) FROM SM_tblOrderItem d WHERE d.MRowID = @ID", id).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DeliveryNote_SFButtonPostsTheNoteWithItsLinesAsStockOut()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim screen = PostNote("APSSI1", "SI")
        Dim note = Sent("stockout", "APSSI1")
        Assert.Equal("BH0001", CStr(note("document_no")))
        ' The document date is expected to carry the entry time, with no zero padding on month,
        ' day, hour, minute or second.
        Assert.Equal("2026-12-2 9:7:5", CStr(note("document_date")))
        Assert.Equal("131", CStr(note("account_receivable")))
        ' so_number comes from the SODRowID of the sub row that PostNote links to the line, and
        ' quantity comes from the line's 10 units.
        Assert.Equal("APSSO1-1", CStr(note("delivery_note_items")(0)("so_number")))
        Assert.Equal(10D, CDec(note("delivery_note_items")(0)("quantity_sales_unit")))
        Assert.Contains("BH0001", Session.Find(Of Welvotro.Libs.JS_PrintBar)(screen, "JS_PrintBar1").Msg)
    End Sub

    <Fact>
    Public Sub SalesReturn_SFButtonPostsItAsStockReturn()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        PostNote("APSST1", "ST")
        Assert.Equal("BH0001", CStr(Sent("stockreturn", "APSST1")("document_no")))
        ' A return is kept only under stockreturn; no stockout entry may exist in the service's
        ' file.
        Assert.Null(Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(Folder & "/api.json"))("Kinds")("stockout"))
    End Sub

    <Fact>
    Public Sub DeliveryNote_JsonOnlyShowsTheNoteAndSendsNothing()
        StandIn("OrderApiService.exe", "8090", Folder & "/api.json")
        Dim screen = PostNote("APSSI2", "SI", jsonOnly:=True)
        ' With the JSON-only box checked, the request body is shown in the input box and nothing
        ' is recorded as posted.
        Assert.Contains("""good_delivery_note""", Session.Find(Of Control)(screen, "txtInputJson").Text)
        Assert.Null(Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(Folder & "/api.json"))("Kinds")("stockout"))
    End Sub

#Region "Helpers"
    ''' <summary>Opens a menu code whose screen is a dialog, does the work on it and closes it.</summary>
    Private Shared Sub OnDialog(work As Action(Of Form), code As String)
        ' The main form is shown first and the menu code is opened through the MDI menu, which
        ' shows the screen as a modal dialog.
        OnDialog(work, Sub()
                           Call New Welvotro.frmMain().Show()
                           AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = code})
                       End Sub)
    End Sub

    ''' <summary>Does the work on the dialog that opening it shows, and closes it.</summary>
    Private Shared Sub OnDialog(work As Action(Of Form), open As Action)
        Dim failed As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Takes the first modal form of any type, so only one dialog
                                   ' may be modal at a time.
                                   Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   timer.Stop()
                                   Try
                                       work(f)
                                   Catch ex As Exception
                                       failed = ex
                                   End Try
                                   ' Always sets Abort, which closes the dialog whether or not
                                   ' work succeeded and lets open() return.
                                   f.DialogResult = DialogResult.Abort
                               End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failed IsNot Nothing Then Throw failed
    End Sub

    ''' <summary>Starts a stand-in from the build's output (beside the tests, or the repo's out/) and waits until it listens.</summary>
    Private Sub StandIn(exe As String, ParamArray args As String())
        Dim dir = New IO.FileInfo(GetType(APServiceTests).Assembly.Location).Directory
        Dim path = IO.Path.Combine(dir.FullName, exe)
        ' Looks beside the test assembly first; if the file is not there, it climbs parent folders
        ' and looks in each one's out folder until it finds the file or reaches the root.
        Do While Not IO.File.Exists(path) AndAlso dir.Parent IsNot Nothing
            dir = dir.Parent
            path = IO.Path.Combine(dir.FullName, "out", exe)
        Loop
        IO.Directory.CreateDirectory(Folder)
        ' Runs the executable under mono with each argument in quotes, so paths that contain
        ' spaces stay whole.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & path & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Services.Add(p)
        ' Blocks until the process writes its first output line, which is the signal that it is
        ' listening.
        p.StandardOutput.ReadLine()
        ' Only the first StandIn of a test sets up automatic OK answers; the ones after it reuse
        ' that.
        If Answers Is Nothing Then Answers = Session.Answer(DialogResult.OK)
    End Sub

    Private Shared Sub CompanyMail(address As String, password As String)
        ' The account uses the same port and plain connection as the mail server that the tests
        ' start.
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
        ' Adds the recipient row that is then filled at row 0.
        mail.NewRow()
        Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(mail, "dgvRecipient")
        grid.SetRowCellValue(0, "Name", "X")
        grid.SetRowCellValue(0, "Address", address)
        Return mail
    End Function

    Private Shared Function FileAttachScreen(menuID As String, rowID As String) As Form
        Dim screen As New AP_frmFileAttach With {.MenuID = menuID, .MRowID = rowID}
        screen.Show()
        ' Lets pending window messages run after Show, before the caller uses the screen.
        Application.DoEvents()
        Return screen
    End Function

    ''' <summary>A delivery note (SI) or return (ST) as SM keeps it, posted through its screen's "SF" button on its list row.</summary>
    Private Function PostNote(id As String, transID As String, Optional jsonOnly As Boolean = False) As CZ_frmApiPostSF
        ' Deletes and then inserts the note's rows in five tables, all keyed by the id, so a rerun
        ' starts from the same data; the sub row links line id-1 to the order line APSSO1-1.
        Sql("DELETE FROM GA_tblEntry WHERE MRowID = @ID; DELETE FROM GA_tblEntryDev WHERE MRowID = @ID; DELETE FROM SM_tblDelivery WHERE MRowID = @ID;" &
            "DELETE FROM SM_tblDeliveryItem WHERE MRowID = @ID; DELETE FROM SM_tblDeliverySub WHERE MRowID = @ID;" &
            "INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, EntryTime, ObjectID, BranchID, TransID) VALUES (@ID, 'BH0001', '2026-12-02', '2026-12-02 09:07:05', 'KH01', 'HO', '" & transID & "');" &
            "INSERT INTO GA_tblEntryDev (MRowID, InvNo, InvDate) VALUES (@ID, '0000123', '2026-12-02');" &
            "INSERT INTO SM_tblDelivery (MRowID, DebtObjID, DebtAcctID, IsNoneVat) VALUES (@ID, 'KH01', '131', 1);" &
            "INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, QtyUM, QtyUM1) VALUES (CONCAT(@ID, '-1'), @ID, 'APSI01', 10, 10);" &
            "INSERT INTO SM_tblDeliverySub (RowID, MRowID, SOMRowID, SODRowID) VALUES (CONCAT(@ID, '-1'), @ID, 'APSSO1', 'APSSO1-1')", id)
        Return ThroughSF(transID, Sub(f)
                                      Session.Enter(f, "chkIsGetJsonOnly", jsonOnly)
                                      Session.Press(f, "btnPrint")
                                  End Sub, id)
    End Function

    ''' <summary>Posts an order of customer KH01 to the stand-in: a line of 10 at 5,000 for each item.</summary>
    Private Shared Sub PostOrder(id As String, ParamArray items As String())
        Dim lines = items.Select(Function(item, i) "{""id"":""" & id & "-" & i & """,""product_code"":""" & item & """,""sales_unit"":""CAI""," &
                                                   """quantity"":10,""sales_price"":5000,""total_price_excl_tax"":50000,""irow"":" & i & "}")
        Post("upsertorders", "{""orders"":[{""order_id"":""" & id & """,""order_name"":""DH-" & id & """,""order_date"":""2026-12-01""," &
             """business_unit"":""HO"",""account_id"":""KH01"",""trading_account_id"":""KH01"",""currency_actual"":""VND"",""fx_rate_vnd"":1," &
             """order_items"":[" & String.Join(",", lines) & "]}]}")
    End Sub

    ''' <summary>The fetch of sales orders through SO's "SF" button (shown on the setup CZID TDP).</summary>
    Private Sub FetchOrders(action As String)
        ThroughSF("SO", Sub(f)
                            Session.Enter(f, "optAction", action)
                            Session.Press(f, "btnPrint")
                        End Sub)
    End Sub

    ''' <summary>Opens the code (the start loads no object list: an object lookup does), focuses the list's row and clicks the
    ''' list tab's "SF" header button; works on the exchange dialog that it opens and returns it.</summary>
    Private Function ThroughSF(code As String, work As Action(Of Form), Optional rowID As String = "") As Form
        ' The automatic answering from StandIn ends here, so it does not answer the exchange
        ' dialog or its messages.
        Answers?.Dispose() : Answers = Nothing
        SetupAD.CZID = "TDP"
        Dim objects As New Welvotro.CL.CL_slkObjectList
        Dim screen = Session.Open(code)
        If rowID <> "" Then FocusRow(screen, rowID)
        ' Single requires exactly one button whose tag is a header button tagged "SF".
        Dim sf = AllControls(screen).OfType(Of Button).Single(Function(b) TypeOf b.Tag Is DevExpress.XtraTab.Buttons.CustomHeaderButton AndAlso
                                                                      CStr(DirectCast(b.Tag, DevExpress.XtraTab.Buttons.CustomHeaderButton).Tag) = "SF")
        Dim dialog As Form = Nothing
        ' The dialog is captured before OnDialog closes it, so callers can still read its controls
        ' afterwards.
        OnDialog(Sub(f)
                     dialog = f
                     work(f)
                 End Sub, AddressOf sf.PerformClick)
        Return dialog
    End Function

    ''' <summary>Focuses the row of the document screen's list that holds the document, as the user clicks it.</summary>
    Private Shared Function FocusRow(screen As Form, id As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Dim list = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "dgvList")
        ' Single fails if the document is missing from the list or appears more than once.
        list.FocusedRowHandle = Enumerable.Range(0, list.RowCount).Single(Function(r) CStr(list.GetRowCellValue(r, "MRowID")) = id)
        Return list
    End Function

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' Walks the control tree depth-first and yields each parent before its children.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Shared Sub Post(path As String, json As String)
        Using web As New Net.WebClient
            Dim url = SF_Token.Url()
            ' Gets an access token by posting an empty body to the token path, then sends it as a
            ' header on the real post.
            Dim token = Newtonsoft.Json.Linq.JObject.Parse(web.UploadString(url & "accesstoken", ""))("accessToken")
            web.Headers("accessToken") = CStr(token)
            ' UTF-8 keeps the Vietnamese text in the JSON intact on its way to the service.
            web.Encoding = Text.Encoding.UTF8
            web.UploadString(url & path, json)
        End Using
    End Sub

    ''' <summary>A record the stand-in keeps from a post to upsert&lt;kind&gt;, by its key.</summary>
    Private Function Sent(kind As String, key As String) As Newtonsoft.Json.Linq.JToken
        ' Reads the service's file again on each call, so it sees what was posted last; a missing
        ' kind or key makes the lookup fail.
        Return Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(Folder & "/api.json"))("Kinds")(kind)(key)("Data")
    End Function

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
        SetupAD.CZID = CZID
        ' Copies OpenForms first, because disposing a form removes it from the collection being
        ' walked.
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
        For Each p In Services
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        ' The folder is deleted only after the processes that write into it have stopped.
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub
#End Region
End Class
