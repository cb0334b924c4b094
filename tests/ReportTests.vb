' These tests drive the reporting screens through their forms the way a user would, then check
' what the preview, exported files, clipboard and database end up holding. Each test first stores
' its own rows (accounts, log entries, employees) and opens a screen whose print button shows the
' FastReport preview form. It then presses toolbar items with PressTool. WhenShown and ChooseFile
' are armed beforehand because the dialogs those items open are modal and would otherwise block
' the press until closed. Unique values built from Now.Ticks keep an earlier run's saved data from
' satisfying an assertion.
Imports Welvotro.FR

''' <summary>
''' xUnit runs tests of one collection one at a time, which these need because they share open
''' forms, the logged-in user and the database.
''' </summary>
<Collection("Program")>
Public Class ReportTests

    <Fact>
    Public Sub ActionLog_PrintShowsTheLoggedRowsInThePreview()
        ' Each call yields a distinct entry text, so finding it in the preview proves this run's
        ' row was read.
        Dim entry = LogAction("T")
        ' Picks btnPrt from the btnTool drop-down of the ADLG screen, which opens the action
        ' report form pressed next.
        MenuItem(Session.Open("ADLG"), "btnTool", "btnPrt")
        Session.Press(Shown(Of Welvotro.AD.YY_rptAction)(), "btnPrint")
        Assert.Contains(entry, String.Join(" ", Session.Printed(Shown(Of FR_frmMaster)())))
    End Sub

    <Fact>
    Public Sub AccountList_PrintShowsTheSavedAccountInThePreview()
        SaveAccount("T9992", "Tiền in thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        Assert.Contains("Tiền in thử", String.Join(" ", Session.Printed(Shown(Of FR_frmMaster)())))
    End Sub

    <Fact>
    Public Sub AccountList_EnglishTextsSavedOnThePreviewPrintInEnglish()
        ' The tick suffix makes the title new on every run; an English title saved by an earlier
        ' run cannot pass the check.
        Dim title = "CHART OF ACCOUNTS " & Now.Ticks Mod 100000000
        SaveAccount("T9992", "Tiền in thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        ' Armed before the press, because the language form is modal and PressTool returns only
        ' after it closes.
        Using WhenShown(Of FR_frmFastReportLang)(Sub(lang)
                                                     Session.Press(lang, "btnEdit")
                                                     Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(lang, "dgvList")
                                                     For i = 0 To grid.RowCount - 1
                                                         ' Only the row for the txtTitle object gets the
                                                         ' second-language text; other rows keep what they
                                                         ' had.
                                                         If CStr(grid.GetRowCellValue(i, "ObjectName")) = "txtTitle" Then grid.SetRowCellValue(i, "ObjectText2", title)
                                                     Next
                                                     Session.Press(lang, "btnSave")
                                                 End Sub)
            PressTool(Shown(Of FR_frmMaster)(), "Hiệu chỉnh ngôn ngữ")
        End Using
        ' Switching the preview to English re-renders it, so the saved ObjectText2 must now appear
        ' in the printed text.
        PressTool(Shown(Of FR_frmMaster)(), "English")
        Assert.Contains(title, String.Join(" ", Session.Printed(Shown(Of FR_frmMaster)())))
    End Sub

    <Fact>
    Public Sub AccountList_PdfExportHoldsTheSavedAccount()
        ' CreateDirectory returns the folder's info whether or not it already existed, so the path
        ' is built in one step.
        Dim file = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fr-exports")).FullName, "CLA.pdf")
        ' Removes a file left by an earlier run so only this export can satisfy the check below; a
        ' missing file is not an error for File.Delete.
        IO.File.Delete(file)
        SaveAccount("T9993", "Tiền xuất thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        Using ChooseFile(file)
            PressTool(Shown(Of FR_frmMaster)(), "PDFExport")
        End Using
        ' Reads the PDF as raw text and looks for the account ID inside a bracketed string,
        ' followed by a space.
        Assert.Contains("(T9993 ", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub AccountList_EmailFromThePreviewAttachesTheReportAsPdf()
        Dim attached As String = Nothing, subject As String = Nothing
        SaveAccount("T9993", "Tiền xuất thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        Using WhenShown(Of Welvotro.AP.AP_frmEmail)(Sub(mail)
                                                        attached = mail.File
                                                        subject = Session.Find(Of Control)(mail, "txtSubject").Text
                                                        ' Closing the mail form ends its modal loop so the
                                                        ' press of mnuEmail can return.
                                                        mail.Close()
                                                    End Sub)
            PressTool(Shown(Of FR_frmMaster)(), "mnuEmail")
        End Using
        ' The mail subject comes from the report's title, not from the file name.
        Assert.Equal("DANH MỤC TÀI KHOẢN", subject)
        Assert.Contains("(T9993 ", IO.File.ReadAllText(attached))
    End Sub

    <Fact>
    Public Sub AccountList_ZaloCopiesTheReportPdfToTheClipboard()
        SaveAccount("T9993", "Tiền xuất thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        ' Cleared first so the single file in the drop list can only come from this press; Single
        ' fails if there is none or more than one.
        Clipboard.Clear()
        ' Session.Answer with OK keeps a prompt raised by this item from blocking the test.
        Using Session.Answer(DialogResult.OK)
            PressTool(Shown(Of FR_frmMaster)(), "mnuZalo")
        End Using
        Assert.Contains("(T9993 ", IO.File.ReadAllText(Clipboard.GetFileDropList().Cast(Of String).Single()))
    End Sub

    <Fact>
    Public Sub AccountList_UserPrinterSavedFromThePreviewComesBackOnReopen()
        ' saved is an Object because it receives a raw grid cell value.
        Dim printer = "Printer " & Now.Ticks Mod 100000000, saved As Object = Nothing
        SaveAccount("T9992", "Tiền in thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        ' The first pass edits and saves the printer. The second pass, with Nothing, only reopens
        ' the form and reads row 0, so saved ends up holding the value loaded back from storage.
        For Each value In {printer, Nothing}
            Using WhenShown(Of FR_frmFastReportUser)(Sub(user)
                                                         Dim grid = Session.Find(Of DevExpress.XtraGrid.Views.Grid.GridView)(user, "dgvDetail")
                                                         If value IsNot Nothing Then
                                                             Session.Press(user, "btnEdit")
                                                             grid.SetRowCellValue(0, "Printer", value)
                                                             Session.Press(user, "btnSave")
                                                         End If
                                                         saved = grid.GetRowCellValue(0, "Printer")
                                                         user.Close()
                                                     End Sub)
                PressTool(Shown(Of FR_frmMaster)(), "mnuSave")
            End Using
        Next
        Assert.Equal(printer, saved)
    End Sub

    <Fact>
    Public Sub ActionLog_PivotWritesTheLoggedRowsAndASavedPivotFileRefillsWithNewOnes()
        Dim first = LogAction("P")
        ' The pivot button writes this fixed file name in the temp folder; deleting it first makes
        ' the check below depend on this run.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "YY_rptAction.xlsx")
        IO.File.Delete(file)
        MenuItem(Session.Open("ADLG"), "btnTool", "btnPrt")
        Session.Press(Shown(Of Welvotro.AD.YY_rptAction)(), "btnPivot")
        Assert.Contains(first, SheetText(file))
        ' A copy in its own folder stands in for a pivot workbook the user saved earlier; the test
        ' then refills it from the preview.
        Dim saved = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fr-pivots")).FullName, "ActionPivot.xlsx")
        IO.File.Copy(file, saved, True)
        ' Logged after the copy, so this entry can appear only if the pivot was refilled from
        ' current data rather than copied.
        Dim second = LogAction("P")
        Session.Press(Shown(Of Welvotro.AD.YY_rptAction)(), "btnPrint")
        Using ChooseFile(saved)
            PressTool(Shown(Of FR_frmMaster)(), "btnExcelPivot2")
        End Using
        ' The refilled workbook is read from the temp folder under the chosen file's name, not
        ' from the file that was picked.
        Assert.Contains(second, SheetText(IO.Path.Combine(IO.Path.GetTempPath(), "ActionPivot.xlsx")))
    End Sub

    <Fact>
    Public Sub EmployeeList_ContractPrintFillsTheWordTemplateWithTheEmployeeSavedThere()
        Dim employees As New Welvotro.HR.HR_clsEmpList
        ' The employee is removed first so btnAdd below can create it again on every run.
        employees.ListLoad(" WHERE (E.EmpID='TWORD1')")
        If employees.ListCount() > 0 Then employees.ListDel()
        Dim province As New Welvotro.CL.CL_clsProvinceList With {.iSave = 2}, academic As New Welvotro.CL.CL_clsAcademic With {.iSave = 2}
        province.ListLoad(" WHERE (ProvinceID='TWORD')")
        ' In a single-line If, both statements after Then are conditional, so the row is added and
        ' saved only when missing; the combos below need these codes to exist.
        If province.ListCount() = 0 Then province.ListAdd()("ProvinceID") = "TWORD" : province.ListSave()
        academic.ListLoad(" WHERE (AcademicID='TWORD')")
        If academic.ListCount() = 0 Then academic.ListAdd()("AcademicID") = "TWORD" : academic.ListSave()
        Dim screen = Session.Open("HRE")
        Session.Press(screen, "btnAdd")
        ' Pairs of control name and value; the loop below steps by two to enter each pair.
        Dim values = {"txtEmpID", "TWORD1", "txtEmpName", "Nguyễn Văn Thử", "cmbBirthPlaceID", "TWORD", "txtPermanentAddr", "1 Đường Thử", "cmbSexID", "NAM", "cmbAcademicID", "TWORD"}
        For i = 0 To values.Length - 1 Step 2
            Session.Enter(screen, values(i), values(i + 1))
        Next
        Session.Press(screen, "btnSave")
        Using WhenShown(Of Welvotro.HR.HR_prtEmpList)(Sub(choice)
                                                          Dim radio = Session.Find(Of Control)(choice, "JS_RadioGroup1")
                                                          ' EditValue is set by reflection so the choice form
                                                          ' works with its radio group without a typed
                                                          ' reference; HRE3 picks the template printed.
                                                          radio.GetType().GetProperty("EditValue").SetValue(radio, "HRE3")
                                                          Session.Press(choice, "btnPrint")
                                                      End Sub)
            Session.Press(screen, "btnPrint")
        End Using
        Dim word = Shown(Of FR_frmWordPrint)(), fields As DataTable = Nothing
        Dim text = Session.Find(Of Control)(word, "RichEditControl1").Text
        Assert.Contains("Người lao động: Nguyễn Văn Thử (mã TWORD1)", text)
        ' The template's date fields are expected to be filled with today's day, month and year.
        Assert.Contains(String.Format("Ngày {0:dd} tháng {0:MM} năm {0:yyyy}", Today), text)
        ' No bracket left in the text means every [Field] placeholder in the template was
        ' replaced.
        Assert.DoesNotContain("[", text)
        Using WhenShown(Of Welvotro.AP.AP_frmShowData)(Sub(list)
                                                           fields = CType(list.Data, DataTable)
                                                           list.Close()
                                                       End Sub)
            ' btnField opens a modal list whose data table pairs each placeholder with the value
            ' put in its place.
            Session.Press(word, "btnField")
        End Using
        Assert.Contains(fields.Rows.Cast(Of DataRow), Function(r) CStr(r("FieldName")) = "[PermanentAddr]" AndAlso CStr(r("FieldValue")) = "1 Đường Thử")
    End Sub

    <Fact>
    Public Sub AccountList_PrintButtonPrintsTheReportAndLogsIt()
        Dim file = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fr-exports")).FullName, "CLA-print.pdf")
        IO.File.Delete(file)
        SaveAccount("T9993", "Tiền xuất thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        ' One second earlier so a log row stamped within the same second still passes the >=
        ' filter.
        Dim since = Now.AddSeconds(-1)
        Using ChooseFile(file)
            ' Printing goes through a file dialog here, so ChooseFile points the output at a PDF
            ' the test can read.
            PressTool(Shown(Of FR_frmMaster)(), "btnPrint")
        End Using
        Assert.Contains("(T9993 ", IO.File.ReadAllText(file))
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT Notes FROM YY_tblAction WHERE MenuID = 'CLA' AND CreatedDate >= @Since"
            .SqlParaClear()
            .SqlParaAdd("@Since", since)
            ' The log row must be written under MenuID CLA and its Notes must start with the
            ' printer text.
            Assert.Contains(.ReturnDataTable.Rows.Cast(Of DataRow), Function(r) CStr(r("Notes")).StartsWith("In ra máy in: CLA"))
        End With
    End Sub

    <Fact>
    Public Sub AccountList_SignersSavedOnThePreviewArePrintedOnTheReport()
        ' Unique per run so a signer saved earlier cannot satisfy either check.
        Dim signer = "Lập " & Now.Ticks Mod 100000000
        SaveAccount("T9992", "Tiền in thử")
        Session.Press(Session.Open("CLA"), "btnPrint")
        Using WhenShown(Of FR_frmFastReportSign)(Sub(sign)
                                                     Session.Press(sign, "btnEdit")
                                                     Session.Enter(sign, "txtSigner1", signer)
                                                     Session.Press(sign, "btnSave")
                                                 End Sub)
            PressTool(Shown(Of FR_frmMaster)(), "Người ký chứng từ")
        End Using
        Assert.Contains(signer, String.Join(" ", Session.Printed(Shown(Of FR_frmMaster)())))
        ' Opening the report afresh shows the signer is read back from storage, not kept only on
        ' the first preview.
        Session.Press(Session.Open("CLA"), "btnPrint")
        Assert.Contains(signer, String.Join(" ", Session.Printed(Shown(Of FR_frmMaster)())))
    End Sub

    <Fact>
    Public Sub SignedDocument_RecordsTheSignerAndShowsItOnReopen()
        ' A new document ID per run, so the first pass always signs an unsigned document.
        Dim document = "S" & Now.Ticks Mod 100000000
        Session.Open("CLA")
        Dim signed As String = Nothing
        ' Pass 1 presses btnSign1 and records the signature; pass 2 only reopens and reads it.
        ' Both passes must show the login name at the start of txtSign1.
        For i = 1 To 2
            Using WhenShown(Of FR_frmFastReportSigned)(Sub(sign)
                                                           If i = 1 Then Session.Press(sign, "btnSign1")
                                                           signed = Session.Find(Of Control)(sign, "txtSign1").Text
                                                           sign.Close()
                                                       End Sub)
                FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = "CLA", .MenuID = "CLA", .MRowID = document, .EntryID = document, .IsSignature = True}) ' as the vouchers' prints do
                PressTool(Shown(Of FR_frmMaster)(), "Ký chứng từ")
            End Using
            Assert.StartsWith(JS_LoginName, signed)
        Next
    End Sub

    <Fact>
    Public Sub Report_WithoutThePrintRightIsPreviewedButNotPrintedExportedOrSent()
        SaveAccount("T9992", "Tiền in thử")
        Session.Open("CLA")
        FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = "CLA", .MenuID = "CLA", .CanPrt = False}) ' as the report screens pass MenuAllow.IsPrt
        Dim preview = Shown(Of FR_frmMaster)()
        ' With CanPrt off the preview still renders the rows, so only output is restricted.
        Assert.Contains("Tiền in thử", String.Join(" ", Session.Printed(preview)))
        Dim bar = CType(Session.Find(Of FastReport.Preview.PreviewControl)(preview, "prcFastReport").ToolBar, ToolStrip)
        ' Each of the four items must be disabled; the item name is passed as the failure message
        ' to show which one was not.
        Assert.All({"btnPrint", "btnSave", "mnuEmail", "mnuZalo"}, Sub(item) Assert.False(bar.Items(item).Enabled, item))
    End Sub

    <Fact>
    Public Sub Signers_AreDeclaredOnlyByAnAdministrator()
        Dim opened = False
        ' The third argument False is meant to create TFRS1 as a non-administrator.
        Session.UserAdd("TFRS1", "pw-tfrs1", False)
        ' The preview is opened before switching users, so only pressing the signer item runs
        ' under TFRS1.
        Session.Press(Session.Open("CLA"), "btnPrint")
        Try
            Assert.True(frmLogin.LogIn("TFRS1", "pw-tfrs1"))
            Using WhenShown(Of FR_frmFastReportSign)(Sub(sign)
                                                         opened = True
                                                         sign.Close()
                                                     End Sub)
                PressTool(Shown(Of FR_frmMaster)(), "Người ký chứng từ")
            End Using
        Finally
            ' Logs ADMIN back in even when an assertion fails, since later tests in the collection
            ' expect that user.
            frmLogin.LogIn("ADMIN", "admin123")
        End Try
        ' opened stays False if the sign form never appeared; WhenShown's timer is stopped when
        ' the Using block ends.
        Assert.False(opened)
    End Sub

    <Fact>
    Public Sub Template_WithoutAFileIsNotWrittenFromTheTemplateLoadedBefore()
        Dim report As New FR_clsFastReport
        report.FRField.MRowID = "FRCLA01"
        ' Loads an existing template first so the object holds its content when switched to the
        ' record below.
        Assert.True(report.ReportFile())
        Dim blank As New FR_clsFastReportField With {.MRowID = "T" & Now.Ticks Mod 100000000, .FolderName = "CL"}
        ' The new record has a generated file name with a .frx extension and no FileContent, so
        ' ReportFile must fail rather than reuse the template from the first call.
        blank.ReportID = blank.MRowID : blank.FileName = blank.MRowID & ".frx"
        Assert.True(blank.DataSave(True))
        report.FRField.MRowID = blank.MRowID
        Assert.False(report.ReportFile())
    End Sub

    <Fact>
    Public Sub TemplateQuery_AddedAfterADeleteTakesAFreeDataID()
        Dim query As New FR_clsFastReportSQL With {.MRowID = "T" & Now.Ticks Mod 100000000, .SQLQuery = "SELECT 1"}
        ' One query object saved three times under DT1, DT2 and DT3, giving three rows for the
        ' same MRowID.
        For i = 1 To 3
            query.DataID = "DT" & i
            Assert.True(query.ListSave())
        Next
        query.ListLoad()
        ' Deletes the second loaded row, leaving two rows behind.
        query.iRowID = query.ListData.Rows(1)("iRowID")
        Assert.True(query.ListDel())
        query.ListLoad()
        query.ListBind.MoveLast()
        ' Two rows remain, so counting rows plus one would give DT3, which is still taken; the new
        ' ID must be DT4.
        Assert.Equal("DT4", CStr(query.ListAdd()("DataID")))
    End Sub

    Private Shared Sub SaveAccount(id As String, name As String)
        Dim accounts As New Welvotro.CL.CL_clsAccountList With {.iSave = 2}
        ' Any row with this ID is removed first, so the add below never meets a duplicate key on a
        ' rerun.
        accounts.ListLoad(" WHERE (AccountID='" & id & "')")
        If accounts.ListData.Rows.Count > 0 Then accounts.ListDel()
        Dim row = accounts.ListAdd()
        row("AccountID") = id : row("AccountName1") = name : row("iAccount") = 1
        Assert.True(accounts.ListSave())
    End Sub

    Private Shared Function LogAction(prefix As String) As String
        ' & binds looser than Mod, so the prefix joins the last eight digits of the ticks; ticks
        ' ending in 12345678 with prefix T give T12345678.
        Dim entry = prefix & Now.Ticks Mod 100000000
        ' Writes one action-log row under menu ADB, using the entry text as both the record and
        ' entry ID.
        Welvotro.AP.Func.YY_ActionLogs(New JS_ParaFR With {.MenuID = "ADB", .MRowID = entry, .EntryID = entry, .CustomText = "Edit"})
        Return entry
    End Function

    ''' <summary>Does act on the next modal form of type T that opens, as the user working in it; one that
    ''' stays open two seconds after is thrown away, so that the test fails instead of waiting.</summary>
    Private Shared Function WhenShown(Of T As Form)(act As Action(Of T)) As IDisposable
        ' A WinForms timer ticks through the UI message loop, which a modal dialog keeps running.
        ' The handler therefore runs while ShowDialog blocks the test.
        Dim timer As New Timer With {.Interval = 100}
        ' open is a snapshot of the forms already showing, so only a form opened after this call
        ' is acted on.
        Dim acted As T = Nothing, ticks = 0, open = Application.OpenForms.Cast(Of Form).ToList()
        AddHandler timer.Tick, Sub()
                                   ' After act has run, the handler only counts ticks; 20 ticks of
                                   ' 100 ms give the two seconds before a still-visible form is
                                   ' disposed.
                                   If acted IsNot Nothing Then
                                       ticks += 1
                                       If ticks < 20 Then Return
                                       timer.Stop()
                                       If Not acted.IsDisposed AndAlso acted.Visible Then acted.Dispose()
                                       Return
                                   End If
                                   ' Only modal forms count, so a non-modal form of the same type
                                   ' opened meanwhile is ignored; act runs once.
                                   acted = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal AndAlso Not open.Contains(f))
                                   If acted IsNot Nothing Then act(acted)
                               End Sub
        timer.Start()
        ' The timer is returned as the IDisposable, so ending the Using block disposes it and
        ' stops further ticks.
        Return timer
    End Function

    ''' <summary>Answers a file dialog with this file, as a user typing its name and pressing Open or Save.</summary>
    Private Shared Function ChooseFile(file As String) As IDisposable
        ' Mono's dialog opens in the desktop folder when it has no last folder, and stops on a message when that folder is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify))
        Return WhenShown(Of Form)(Sub(dialog)
                                      ' The exact-type check skips ComboBox subclasses; the
                                      ' dropdown-style box of the plain type is the file name box.
                                      dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = file
                                      ' Matches the button by its English caption, Open or Save,
                                      ' whichever the dialog shows.
                                      dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                  End Sub)
    End Function

    ''' <summary>The data sheet of an .xlsx (late-bound: the tests reference no zip assembly).</summary>
    Private Shared Function SheetText(file As String) As String
        ' The zip type is loaded by its full assembly name and called by reflection; zip below is
        ' an Object and its members are bound at run time.
        Dim zipFile = Reflection.Assembly.Load("System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089").GetType("System.IO.Compression.ZipFile")
        Dim zip As Object = zipFile.GetMethod("OpenRead").Invoke(Nothing, {file})
        Try
            ' Only the first worksheet's XML is read, returned raw, so text matches only what is
            ' stored in that part.
            Using reader As New IO.StreamReader(CType(zip.GetEntry("xl/worksheets/sheet1.xml").Open(), IO.Stream))
                Return reader.ReadToEnd()
            End Using
        Finally
            zip.Dispose()
        End Try
    End Function

    ''' <summary>Presses a button of the preview's toolbar (or of its drop-downs) by its name or text.</summary>
    Private Shared Sub PressTool(screen As Form, name As String)
        Dim bar = Session.Find(Of FastReport.Preview.PreviewControl)(screen, "prcFastReport").ToolBar
        Dim items = CType(bar, ToolStrip).Items.Cast(Of ToolStripItem).ToList()
        Do
            Dim item = items.FirstOrDefault(Function(i) i.Name = name OrElse i.Text = name)
            ' After a click, DoEvents lets the preview handle messages the click posted before the
            ' caller goes on.
            If item IsNot Nothing Then item.PerformClick() : Application.DoEvents() : Return
            ' Searches one level deeper each round: the drop-down items of the current level
            ' become the next list, until a level has none.
            items = items.OfType(Of ToolStripDropDownItem).SelectMany(Function(i) i.DropDownItems.Cast(Of ToolStripItem)).ToList()
        Loop While items.Count > 0
        Throw New ArgumentException(name & " is not on the toolbar")
    End Sub

    ''' <summary>Clicks an item of a button's drop-down menu.</summary>
    Private Shared Sub MenuItem(screen As Control, button As String, item As String)
        ' JS_Button's MenuStrip holds the drop-down items; the item is found by name.
        Session.Find(Of JS_Button)(screen, button).MenuStrip.Items(item).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(Of T As Form)() As T
        ' DoEvents first lets a form that is about to show appear; Last then picks the most
        ' recently opened one and throws if none is open.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

End Class
