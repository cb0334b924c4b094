''' <summary>
''' A report form that takes a date period and branch, department and employee filters, runs the
''' stored procedure YP_rpt39Ended with them, and shows the result in one of three ways. Load sets
''' up the filter lists, builds the grid and wires the print bar buttons to Print with codes 1, 2
''' and 3. Print fills the shared ParaFR parameters first. RunSP then reads those parameters and
''' stores the returned rows in DataRpt. Code 2 binds those rows to the read-only banded grid, code
''' 3 opens a pivot over a server table whose name is built from the same output name passed to the
''' procedure, and any other code opens the report.
''' </summary>
Public Class YP_rpt39Ended

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim zBandLayout As New Libs.JS_BandLayout
        With zBandLayout
            .GridID = "YP39E"
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created only when the layout added none, so a saved layout keeps
            ' its columns and an empty grid still shows the returned fields.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#Region "Standard "
    Private Sub Print(ByVal iReturn As Byte)

        ' Each filter's DataSave must succeed before its Text is copied into ParaFR; any False
        ' stops here, before the procedure runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID 'Chỗ này gán lại bằng MenuID là dùng tạm, nếu nhiều Menu dùng chung 1 report (chỗ dưới là gán theo MenuID) thì chỗ MenuID gán ở ngoài
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' Only the grid view (code 2) sends IsReturn True to the procedure; print (1) and
            ' pivot (3) send False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected & AP_Depart1.TextSelected & AP_EmpList1.TextSelected
        End With

        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                'ViewGrid
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With no rows the filter panel stays visible; otherwise it is auto-hidden to give
                ' the grid room.
                If dgbGrid.RowCount <= 0 Then Exit Sub
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                'Pivot
                Dim zPivot As New FR.FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For example, a form Name "YP_frm39" gives the file name "YP_rpt39".
                    .PivotFile = Replace(Name, "_frm", "_rpt") 'Gán sẵn để biết thiết kế
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp39Weave]"
                End With
                FR.FR_MenuFR.PivotShow(zPivot)
            Case Else
                'Print
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False on a Nothing result or any exception. The exception message is shown to the
    ''' user, and callers stop.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt39Ended"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' TransID is the first three characters of MenuID; a shorter MenuID makes
                ' Substring throw, which the Catch turns into a message and a False result.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)

                DataRpt = .ReturnDataTable
            End With
            ' A Nothing table counts as failure, so the function keeps its initial False.
            If DataRpt Is Nothing Then Exit Function
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_Depart1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADD"
            .FilterID = "ADD"
            .Except = ""
        End With

        With AP_EmpList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "HRE"
            .FilterID = "HRE"
            ' Unlike the department list, the employee list passes "(IsQuited=0)" as Except.
            .Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' Each button calls Print with its own code, so Print's Select Case decides the output.
        AddHandler JS_PrintBar1.ClickPrint, New Libs.JS_PrintBar.OnClickPrint(AddressOf ClickPrint)
        AddHandler JS_PrintBar1.ClickGrid, New Libs.JS_PrintBar.OnClickGrid(AddressOf ClickGrid)
        AddHandler JS_PrintBar1.ClickPivot, New Libs.JS_PrintBar.OnClickPivot(AddressOf ClickPivot)
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Only rows with non-negative handles are tinted; group rows and other special rows keep
        ' their default look.
        If Not (e.RowHandle >= 0) Then Exit Sub
        Select Case e.Column.Name
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case Else
        End Select
    End Sub

    Private Property DataRpt As New System.Data.DataTable

    ''' <summary>
    ''' SessionID is read in Load and RunSP but is never assigned in this class, so it has to hold a
    ''' value before the form loads.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
End Class
