' Builds a filtered report from branch, department, employee and date-period choices and shows it
' as a printed report, a banded grid or a pivot. Load configures the filter lists and connects the
' print bar's three buttons, each of which calls Print with mode 1, 2 or 3. Print checks the
' filters, fills ParaFR, then calls RunSP, which runs the stored procedure and keeps its table in
' DataRpt for the grid. The grid mode binds that table to the grid, and the pivot mode reads a
' server table whose name is built from JS_OutputName.
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class YP_rpt39Group
    Private Property DataRpt As New DataTable
    Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        With dgcGrid
            .Dock = DockStyle.Fill
        End With
        Dim aHR As New JS_BandLayout
        With aHR
            .GridID = "YP39O"
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data source only when the view has none after Layout,
            ' so columns present after Layout are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' If any filter control's DataSave returns False, the run stops before ParaFR is touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_Depart1.DataSave = False Then Exit Sub
        If AP_EmpList1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .DepartID = AP_Depart1.Text
            .StaffID = AP_EmpList1.Text
            ' Only grid mode sets IsReturn to True; print (1) and pivot (3) both send False as
            ' @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected + AP_Depart1.TextSelected + AP_EmpList1.TextSelected
        End With
        ' The table is reset before the call, so a failed run cannot leave the previous result in
        ' place.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result keeps
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Exit Sub

            Case 3
                Dim aPvt As New FR_clsPivot
                With aPvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sends as @OutputName,
                    ' so the pivot reads after this call's procedure run.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp39Group]"
                End With
                FR_MenuFR.PivotShow(aPvt)
                Exit Sub
        End Select
        ' Mode 1, and any mode other than 2 or 3, ends here.
        FR_MenuFR.ReportShow(ParaFR)
    End Sub

    Function RunSP() As Boolean
        ' Any exception, including Substring on a MenuID shorter than 3 characters, ends as False
        ' after its message is shown.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt39Group"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' For example, a MenuID of "YP39" sends "YP3".
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            ' A Nothing table returns False without any message.
            If DataRpt IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ' The department list gets an empty Except, while the employee list below is limited
            ' by "(IsQuited=0)".
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        ' Dates and grid are prepared before the handlers are attached, so no button can run Print
        ' earlier.
        AP_PeriodDate1.DataLoad()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(iReturn:=1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(iReturn:=2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(iReturn:=3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles mark rows that are not data rows, such as group rows, so only data
        ' cells are tinted.
        If e.RowHandle < 0 Then Exit Sub
        ' Matching uses the column Name, not its FieldName.
        Select Case e.Column.Name
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub

End Class
