' Checks employees' working time against one of six overtime or rest rules, filtered by branch,
' department, employee and a date period, and shows the result as a printed report, a grid or a
' pivot. On load, the filter lists are set up and the three print-bar buttons are wired to Print
' with modes 1, 2 and 3. Print checks the filters, fills ParaFR and calls RunSP, which runs the
' stored procedure and keeps its rows in DataRpt. Print then picks the output from the mode.
' Changing the rule switches which period dates can be edited.
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Public Class HT_rpt68TimeRule
    ''' <summary>
    ''' Replaced with an empty table on each Print before RunSP runs; only grid mode binds it.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated only when the band layout added none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With optRules
            .ItemClear()
            ' The item value becomes the ReportID suffix and @iRule; for example, rule 2 gives
            ' ReportID MenuID & "2".
            .ItemAdd(1, "Giờ TC/Ngày", "Giờ TC/Ngày")
            .ItemAdd(2, "Giờ TC/Tuần", "Giờ TC/Tuần")
            .ItemAdd(3, "Giờ TC/Tháng", "Giờ TC/Tháng")
            .ItemAdd(4, "Giờ TC/Năm", "Giờ TC/Năm")
            .ItemAdd(5, "Quá 6 ngày liên tục", "Quá 6 ngày liên tục")
            .ItemAdd(6, "Khoảng cách ca <12 giờ", "Khoảng cách ca <12 giờ")
            .Value = 1
        End With
        AP_Branch1.IsBranch = True
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' Rule 6 returns here, so this form produces no output for it.
        If optRules.Value = 6 Then Exit Sub
        ' The filters are saved in order (branch, department, employee), and the first failure
        ' stops the run.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Depart1.DataSave() Then Exit Sub
        If Not AP_EmpList1.DataSave() Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID & optRules.Value.ToString()
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            .iFilter = optRules.Value
            ' This is true only for grid mode 2, and it is also sent as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected & AP_Depart1.TextSelected & AP_EmpList1.TextSelected
        End With
        DataRpt = New DataTable
        ' If RunSP fails, no output is shown for any mode.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when the grid has rows.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim cls As New FR_clsPivot
                With cls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_HT_tmp68TimeRule]"
                End With
                FR_MenuFR.PivotShow(cls)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        ' The result becomes True only when ReturnDataTable gives a table; an exception is shown
        ' in a message box and the result stays False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "HT_rpt68TimeRule"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@iRule", ParaFR.iFilter)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            ' Only employees with IsQuited=0 are listed.
            .Listed.Except = "(IsQuited=0)"
        End With
        AP_PeriodDate1.DataLoad()
        ' IniGrid sets the rule to 1, which decides which dates start enabled.
        IniGrid()
        ' Each button passes its own mode to Print: print 1, grid 2, pivot 3.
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

    Private Sub optRule_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRules.ValueChanged
        ' Rule 3 locks both dates, rule 4 leaves only Date2 editable, and the other rules enable
        ' both.
        Select Case optRules.Value
            Case 1, 2, 5, 6
                With AP_PeriodDate1
                    .Date1Enable = True
                    .Date2Enable = True
                End With
            Case 3
                With AP_PeriodDate1
                    .Date1Enable = False
                    .Date2Enable = False
                End With
            Case 4
                With AP_PeriodDate1
                    .Date1Enable = False
                    .Date2Enable = True
                End With
        End Select
    End Sub

End Class
