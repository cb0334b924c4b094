' Builds a salary-card report for a chosen period, branch, department and employee, and can show
' it as a report, show it in a banded grid, or email each employee a PDF of their own card. The
' three toolbar handlers call Print with a mode number. Print saves the three list controls, fills
' ParaFR and runs RunSP, which loads the stored procedure's result into DataDetail. The mail path
' runs only when IsPrintOK shows that Print succeeded. It then reads a result table and passes
' each row to SendMail, which reuses the shared ParaFR, PrintFR and SMTP objects.
Imports System.Net.Mail

Imports Welvotro.HR

Public Class HS_rptSalaryCard
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Replaced on every Print call and bound to the grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Set to False at the start of Print and to True only after RunSP succeeds; ClickPivot reads
    ''' it to decide whether to send mail.
    ''' </summary>
    Private Property IsPrintOK As Boolean
    ''' <summary>
    ''' Shared by Print, RunSP and SendMail; SendMail changes ReportRowID and EntryID for each row
    ''' it mails.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

    ''' <summary>
    ''' Created once and reused for every exported PDF.
    ''' </summary>
    Private Property PrintFR As New FR.FR_clsPrint
    ''' <summary>
    ''' Created once and reused for every message, so its recipient file list must be cleared before
    ''' each send.
    ''' </summary>
    Private Property SMTP As New AP.AP_clsSMTP
#Region "Grid"
    ''' <summary>
    ''' Column layout comes from the layout saved for this menu; bands are built only when that
    ''' layout already supplies columns, because they look up columns by field name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        '**************************************************
        Dim myLayout As New Libs.JS_BandedLayout
        With myLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        myLayout = Nothing

        With dgbGrid
            ' With zero columns, auto-populate is switched on and the method exits, so the grid
            ' builds its own columns on the first bind and has no bands.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        '***************************************************Tạo band
        Dim GroupGarner, GroupWorkDay, GroupSalary1, GroupSalary2, GroupOther, GroupIncome, GroupDeduction, GroupIncome2, GroupRemain As Libs.JS_HeaderBand

        GroupGarner = New Libs.JS_HeaderBand
        With GroupGarner
            .Caption = "Tổng mức lương"
            ' VisibleIndex runs from 2 to 10 in the same order the bands are added below.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("SalaryInsur"))
            .Columns.Add(dgbGrid.Columns("SalaryBasic"))
            .Columns.Add(dgbGrid.Columns("SalaryBonus"))
        End With

        GroupWorkDay = New Libs.JS_HeaderBand
        With GroupWorkDay
            .Caption = "Tổng công"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OffDay2"))

            .Columns.Add(dgbGrid.Columns("WorkDayO"))
            .Columns.Add(dgbGrid.Columns("WorkDayB"))

        End With

        GroupSalary1 = New Libs.JS_HeaderBand
        With GroupSalary1
            .Caption = "Lương thời gian"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SalaryAmt1O"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt1"))
        End With

        GroupSalary2 = New Libs.JS_HeaderBand
        With GroupSalary2
            .Caption = "Lương sản phẩm"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SalaryAmt2S"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2A"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2T"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2N"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt2"))
        End With
        GroupOther = New Libs.JS_HeaderBand
        With GroupOther
            .Caption = ""
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("BonusAmt"))
            .Columns.Add(dgbGrid.Columns("SalaryAmt"))
        End With
        GroupIncome = New Libs.JS_HeaderBand
        With GroupIncome
            .Caption = "Thu nhập khác"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("AllowanceP"))
            .Columns.Add(dgbGrid.Columns("AllowanceM"))
            .Columns.Add(dgbGrid.Columns("Allowance"))
        End With
        GroupIncome2 = New Libs.JS_HeaderBand
        With GroupIncome2
            .Caption = ""
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("IncomeAmt1"))
        End With
        GroupDeduction = New Libs.JS_HeaderBand
        With GroupDeduction
            .Caption = "Các khoản giảm trừ"
            .VisibleIndex = 9
            .Columns.Add(dgbGrid.Columns("InsurAmt"))
            .Columns.Add(dgbGrid.Columns("UnionAmt"))
            .Columns.Add(dgbGrid.Columns("AmountPIT"))
        End With
        GroupRemain = New Libs.JS_HeaderBand
        With GroupRemain
            .Caption = ""
            .VisibleIndex = 10
            .Columns.Add(dgbGrid.Columns("IncomeAmt2"))
            .Columns.Add(dgbGrid.Columns("AdvanceAmt"))
            .Columns.Add(dgbGrid.Columns("RemainAmt"))
        End With
        ' The fixed and scrolling employee bands get the same caption.
        dgbGrid.BandFixed.Caption = "Nhân viên"
        dgbGrid.BandScroll.Caption = "Nhân viên"

        dgbGrid.Bands.Add(GroupGarner)
        dgbGrid.Bands.Add(GroupWorkDay)
        dgbGrid.Bands.Add(GroupSalary1)
        dgbGrid.Bands.Add(GroupSalary2)
        dgbGrid.Bands.Add(GroupOther)
        dgbGrid.Bands.Add(GroupIncome)
        dgbGrid.Bands.Add(GroupIncome2)
        dgbGrid.Bands.Add(GroupDeduction)
        dgbGrid.Bands.Add(GroupRemain)
        dgbGrid.BestFitColumns()
    End Sub
#End Region
#Region "Print Grid"
    ''' <summary>
    ''' Mode 2 fills the grid, mode 3 only runs the query, and any other value opens the report
    ''' viewer; if any list fails to save, the method returns with IsPrintOK still False.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        IsPrintOK = False
        If Not AP_BranchList.DataSave() Then Exit Sub
        If Not AP_DepartmentList.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub
        With ParaFR
            .ModuleID = "HS"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_BranchList.Text
            .DepartID = AP_DepartmentList.Text
            .StaffID = AP_EmpList.Text
            ' Reset to the wildcard on each run, which overwrites any employee ID that SendMail
            ' left behind.
            .EntryID = "%"

            .IsBranch = AP_BranchList.IsBranch

            ' IsReturn is True only in grid mode, and RunSP passes it to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            .iReport = 1
            .iReturn = _iReturn

            ' The three selection texts are joined with no separator.
            .OptionText = AP_BranchList.TextSelected + AP_DepartmentList.TextSelected + AP_EmpList.TextSelected


        End With

        DataDetail = New DataTable

        If Not RunSP() Then Exit Sub
        IsPrintOK = True
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail

                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' DockPanel1 auto-hides when rows came back and stays visible when the result is
                ' empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            ' Nothing runs here; ClickPivot carries on with the mailing after Print returns.
            Case 3
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' Any exception is shown to the user and reported as False. A Nothing result is also treated
        ' as failure.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' The procedure receives session, period, department and employee, but not the
                ' branch ID or the dates held in ParaFR.
                .SqlText = "HS_rptSalaryCard"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsAudit", 0)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
                ' ClickPivot later builds a table name from this same JS_OutputName.
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region
#Region "Void Me_Load"
    ''' <summary>
    ''' Configures the three pickers and the period control, lays out the grid, and only then wires
    ''' the buttons.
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
            ' The employee picker lists only rows where IsQuited is 0.
            .Listed.Except = "(IsQuited=0)"
        End With

        With AP_PeriodDate1
            .iPeriodic = 1
            .DataLoad()
            ' DataLoad runs before PeriodID is set from the login's current period.
            .PeriodID = Libs.JS_Common.JS_PeriodID
        End With

        Grid()

        ' The buttons are wired after Grid(), so no click can run before the grid is laid out.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#End Region
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        ' Mode 3 runs the stored procedure without showing anything; mailing continues only if
        ' that run succeeded.
        Print(3)
        If Not IsPrintOK Then Exit Sub
        Dim tbData As New DataTable
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                ' Any "]" in the output name is doubled so it cannot close the bracketed
                ' identifier early; for example, "a]b" gives [za]]b_HS_tmpSalaryCard3].
                .SqlText = "SELECT * FROM [z" + Replace(Libs.JS_Common.JS_OutputName, "]", "]]") + "_HS_tmpSalaryCard3]"
                .SqlParaClear()
                ' A failed read is ignored, so tbData stays as the empty new table or becomes
                ' whatever the call returned; both Nothing and zero rows end the method below.
                tbData = .ReturnDataTable()
            End With
        Catch ex As Exception

        End Try
        '*********************************************
        Try
            If tbData Is Nothing Then Exit Sub
            If tbData.Rows.Count <= 0 Then Exit Sub
            ' The early exits above also pass through Finally, so JS_WaitFormClose runs even when
            ' the wait form was never shown.
            Libs.JS_Funs.JS_WaitFormShow()
            ' An exception from one row is shown and the loop goes on with the later rows.
            ' A False return from SendMail does not stop the loop.
            For Each myrow As DataRow In tbData.Rows
                Try
                    SendMail(myrow)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' The success alert is shown after the loop even if some rows failed.
            Libs.JS_Funs.JS_ShowAlert(Me, "Đã gửi Email phiếu thanh toán lương thành công.", "Thông báo . . .")
        Catch ex As Exception

        Finally
            Libs.JS_Funs.JS_WaitFormClose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the SMTP send reports success; an empty file name from the PDF export
    ''' ends the function with False and sends nothing.
    ''' </summary>
    Private Function SendMail(ByVal _Row As DataRow) As Boolean
        SendMail = False
        Dim myfilename As String

        ' The row's IDs are written into the shared ParaFR before it is handed to PrintFR, so each
        ' PDF is built for that row's employee.
        ParaFR.ReportRowID = _Row("MailRowID")
        ParaFR.EntryID = _Row("EmpRowID")

        PrintFR.ParaFR = ParaFR
        ' ExpPdf returns the path of the exported file, which becomes the mail attachment.
        myfilename = PrintFR.ExpPdf(_Row("EmpRowID"))
        If myfilename.Equals("") Then Exit Function

        Dim myAttachment As New Attachment(myfilename)

        With SMTP
            .Sender.User_Get()
            ' The subject, with the period ID added, also serves as the message body.
            .Recipient.Subject = "Phiếu thanh toán lương, tháng: " + ParaFR.PeriodID
            .Recipient.Msg = .Recipient.Subject


            .Recipient.Name = _Row("EmpName")
            .Recipient.Address = _Row("EmpEmail")

            ' Cleared first so the previous employee's attachment is not sent again with this
            ' message.
            .Recipient.Files.Clear()
            .Recipient.Files.Add(myAttachment)
            If .Send Then SendMail = True
        End With

    End Function
End Class
