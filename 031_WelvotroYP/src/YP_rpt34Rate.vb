''' <summary>
''' Collects a period, a department selection and an employee selection, runs a stored procedure
''' into a DataTable, and then shows the result according to which print-bar button was pressed.
''' Load sets up the selectors and the grid and wires three buttons. Each button calls Print with a
''' mode number. Print fills the shared ParaFR from the selectors and then calls RunSP, which reads
''' ParaFR, so that order must be kept. On success, mode 2 binds the grid, mode 3 opens a pivot over
''' a temp table named after JS_OutputName, and any other mode shows the report.
''' </summary>
Public Class YP_rpt34Rate : Inherits Libs.JS_Form
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        Dim bdoBand As New Libs.JS_BandLayout
        With bdoBand
            .GridID = "YP34"
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated automatically only when the band layout left the grid with no
            ' columns, so a saved layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' If either selector fails its DataSave check, Print stops before ParaFR is touched.
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' IsReturn is True only for the grid mode (2) and False for modes 1 and 3. It is sent
            ' to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Depart1.TextSelected & AP_EmpList1.TextSelected
        End With

        ' The table is reset before the call so that an earlier result is not reused when this run
        ' fails.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()

                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim frPvt As New FR.FR_clsPivot
                With frPvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name without "_frm" passes through unchanged. For example, "A_frmB" would
                    ' become "A_rptB".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YP_tmp34Rate]"
                End With
                FR.FR_MenuFR.PivotShow(frPvt)

            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt34Rate"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent here. Date1 reaches the report and the pivot through ParaFR
                ' but not this procedure.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' Substring(0, 3) throws when MenuID is shorter than three characters; the Catch
                ' shows the error message, returns False and Print exits.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With

            ' A Nothing result counts as failure, like any exception caught below.
            If DataRpt Is Nothing Then Exit Function

            bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' The department list gets no extra condition, while the employee list gets
            ' "(IsQuited=0)".
            .Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()

        ' These handlers are added each time Load runs. Buttons map to Print modes: 1 for the
        ' report, 2 for the grid and 3 for the pivot.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

End Class
