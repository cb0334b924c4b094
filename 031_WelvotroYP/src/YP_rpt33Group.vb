' Collects branch, department, employee and date-range filters, runs the YP_rpt33Group stored
' procedure and presents its result in one of three ways chosen from the print bar. Me_Load sets
' up the filter lists, loads the period, builds the grid and wires the print bar's three buttons
' to Print with modes 1, 2 and 3. Print checks the filters, fills ParaFR, calls RunSP to fill
' DataRpt, and then binds the grid, opens a pivot or opens the report. ParaFR is the shared state:
' Print writes it, and RunSP reads its fields as the procedure's parameters.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Public Class YP_rpt33Group
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "YP33G"
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-populated from the data source only when the saved band layout
            ' created none, so a stored layout is never overwritten by generated columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' iReturn selects the output: 2 binds the grid, 3 opens a pivot, and 1 or any other value
    ''' falls to Case Else and shows the report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' If any selector rejects its input, the method stops before ParaFR is touched, so the
        ' parameters from the last run stay unchanged.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_Depart1.DataSave Then Exit Sub
        If Not AP_EmpList1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' The flag is True only in grid mode, and RunSP passes it to the procedure as
            ' @IsReturn.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected & AP_Depart1.TextSelected & AP_EmpList1.TextSelected
        End With

        ' The table is replaced before the call, so an earlier result is never bound if RunSP
        ' fails.
        DataRpt = New DataTable()
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2  'Xem lưới
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel auto-hides only when rows came back, so an empty result leaves it
                ' open for changing the filters.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim cPivot As New FR_clsPivot
                With cPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp33Group]"
                End With
                FR_MenuFR.PivotShow(cPivot)

            Case Else   'Xem in
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt33Group"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' MenuID must be at least three characters long. A shorter one throws here, the
                ' Catch below reports it, and RunSP returns False.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With

            ' A Nothing table leaves the result False, and any exception is shown in a message box
            ' and also returns False, so Print stops in both cases.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            .Except = "(IsQuited=0)"
        End With

        ' The period must be loaded before the first Print, which reads Date1 and Date2 from it.
        AP_PeriodDate1.DataLoad()

        IniGrid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are group and other non-data rows, so only data cells are tinted.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "SalaHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow

        End Select

    End Sub

End Class
