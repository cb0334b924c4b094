' Builds a time card report form. The user picks a period, branches, departments and employees,
' and Print copies those choices into ParaFR. Print then runs the HT_rptTimeCard stored procedure
' through RunSP and, depending on its mode, shows the rows in a banded grid, opens the report
' viewer, or only runs the procedure. ClickPivot uses that last mode and then emails each listed
' employee a PDF through SendMail. ParaFR, DataDetail and IsPrinted are shared by these steps, and
' Me_Load must configure the pickers before any button handler is wired.
Imports System.ComponentModel
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views

Public Class HT_rptTimeCard
    ''' <summary>
    ''' Replaced on every run; it is bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Private Property PrintFR As New FR.FR_clsPrint
    Private Property SMTP As New AP.AP_clsSMTP
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' ClickPivot sets this False before calling Print(3); it becomes True only after RunSP
    ''' succeeds, so the mail step runs only when the procedure did.
    ''' </summary>
    Private Property IsPrinted As Boolean

    Private Sub IniGrid()
        'Grid
        dgcGrid.Dock = DockStyle.Fill
        Dim BandLay As New Libs.JS_BandLayout
        With BandLay
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the band layout produced none, so a saved
            ' layout takes precedence.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        AP_BranchList.IsBranch = True
    End Sub

    ''' <summary>
    ''' Modes: 2 fills the grid, 3 only runs the procedure for the mail step, and 1 or any other
    ''' value opens the report viewer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save successfully; the first False stops Print before ParaFR is
        ' changed.
        If AP_BranchList.DataSave() = False Then Exit Sub
        If AP_DepartmentList.DataSave() = False Then Exit Sub
        If AP_EmpList.DataSave() = False Then Exit Sub
        With ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            ' SendMail overwrites EntryID with an employee row id, and ParaFR persists, so every
            ' Print resets it here.
            .EntryID = "%"
            .IsBranch = AP_BranchList.IsBranch
            ' True only in grid mode; it reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iReturn = _iReturn
            .OptionText = AP_BranchList.TextSelected & AP_DepartmentList.TextSelected & AP_EmpList.TextSelected
        End With

        ' A fresh empty table; if RunSP fails, Print exits before anything is shown.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        IsPrinted = True
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when rows came back, so it stays open on an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
            ' Nothing is displayed here; ClickPivot reads the procedure's output afterward.
            Case 3

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the call finishes and yields a non-null table; any exception is shown
    ''' in an alert and gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_rptTimeCard"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception is reported and the function returns False.
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            JS_Funs.JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
    End Function

    ''' <summary>
    ''' Exports a PDF for one employee, using the report chosen in AP_ReportList1. Returns False on
    ''' an empty path, and True only when Send reports success.
    ''' </summary>
    Private Function SendMail(ByVal _Row As DataRow) As Boolean
        SendMail = False
        ParaFR.ReportRowID = AP_ReportList1.RptMRowID
        ' ParaFR is shared, so this EntryID remains set after the mail loop ends.
        ParaFR.EntryID = _Row("EmpRowID")
        PrintFR.ParaFR = ParaFR
        Dim AttchFile As String = PrintFR.ExpPdf(_Row("EmpRowID"))
        If AttchFile.Equals("") = True Then
            Return False
        Else
            Dim Attch As New System.Net.Mail.Attachment(AttchFile)
            With SMTP
                .Recipient.Subject = "Phiếu chấm công, tháng: " & ParaFR.PeriodID
                ' The message body is the same text as the subject.
                .Recipient.Msg = .Recipient.Subject
                .Recipient.Name = _Row("EmpName")
                .Recipient.Address = _Row("EmpEmail")
                ' The SMTP object is reused for every row, so the previous attachment must be
                ' cleared.
                .Recipient.Files.Clear()
                .Recipient.Files.Add(Attch)
                If .Send() = True Then Return True
            End With
        End If
    End Function

    ''' <summary>
    ''' Sets list ids and filters for the three pickers. Only the employee list gets the
    ''' (IsQuited=0) expression. It then loads the report list and period, prepares the grid and
    ''' wires the toolbar buttons.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_BranchList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_DepartmentList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With

        With AP_EmpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_ReportList1
            .ReportID = MenuAllow.MenuID
            .DataLoad()
        End With

        AP_PeriodDate1.DataLoad()

        Call IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        ' Print and Pivot require a valid report selection; Grid does not.
        If AP_ReportList1.IsErrorValidated() = True Then Exit Sub
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        If AP_ReportList1.IsErrorValidated() = True Then Exit Sub
        ' Mail is sent only after the user confirms.
        If AP.Func.AP_ConfirmAlert() <> DialogResult.OK Then Exit Sub
        IsPrinted = False
        Call Print(3)
        If IsPrinted = False Then Exit Sub
        Dim _DT As New DataTable
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                ' The table name is built from the output name, with "]" doubled so it stays
                ' inside the bracketed identifier. Each row must supply EmpRowID, EmpName and
                ' EmpEmail.
                .SqlText = "SELECT * FROM [z" & Replace(JS_Common.JS_OutputName, "]", "]]") & "_HT_tmpTimeCard1]"
                .SqlParaClear()
                _DT = .ReturnDataTable
            End With
        Catch ex As Exception
            JS_Funs.JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try
        Try
            ' A missing or empty result ends the step without any message.
            If _DT Is Nothing Then Exit Sub
            If _DT.Rows.Count <= 0 Then Exit Sub
            JS_Funs.JS_WaitFormShow()
            ' Sender details are fetched once, before the loop.
            SMTP.Sender.User_Get()
            Dim iFail As Integer = 0
            For Each rowMail As DataRow In _DT.Rows
                ' Failed sends are counted without stopping the loop, but an exception from any
                ' row ends it and is shown by the Catch below.
                If SendMail(rowMail) = False Then iFail += 1
            Next
            If iFail > 0 Then
                JS_Funs.JS_ShowAlert(Me, "Không gửi được Email phiếu chấm công cho " & iFail & " nhân viên.", "Thông báo . . .")
            Else
                JS_Funs.JS_ShowAlert(Me, "Đã gửi Email phiếu chấm công thành công.", "Thông báo . . .")
            End If
        Catch ex As Exception
            JS_Funs.JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        Finally
            JS_Funs.JS_WaitFormClose()
        End Try
    End Sub

    ''' <summary>
    ''' WorkDate cells are tinted OrangeRed for Sundays and LightSalmon for Saturdays. Negative row
    ''' handles such as group rows are skipped, and DatePart's default week start makes Sunday equal
    ''' vbSunday.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        With e
            If .Column Is Nothing Then Exit Sub
            If .RowHandle < 0 Then Exit Sub
            Select Case .Column.Name
                Case "WorkDate"
                    With dgbGrid.GetDataRow(.RowHandle)
                        Select Case DatePart(DateInterval.Weekday, CDate(!WorkDate))
                            Case Is = vbSunday
                                e.Appearance.BackColor = Color.OrangeRed
                                e.Appearance.BackColor2 = Color.OrangeRed
                            Case Is = vbSaturday
                                e.Appearance.BackColor = Color.LightSalmon
                                e.Appearance.BackColor2 = Color.LightSalmon
                        End Select
                    End With
            End Select
        End With
    End Sub
End Class
