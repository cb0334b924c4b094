' Collects a period, department and employee filter, runs the stored procedure YP_rpt39Split, and
' shows the result as a report, a banded grid or a pivot. Each print bar button calls Print with
' its own mode. Print fills ParaFR from the filter controls, and RunSP sends those values as
' parameters and keeps the returned table in DataRpt. Me_Load must set up the list controls and
' add the button handlers before any print can run.
Imports Welvotro.Libs

Public Class YP_rpt39Split : Inherits JS_Form
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        ' Applies the saved layout for grid ID "YP39S" to the band view before its options are
        ' set.
        Dim ly As New JS_BandLayout With {.GridID = "YP39S", .BandGrid = dgbGrid}
        ly.Layout() : ly = Nothing

        With dgbGrid
            ' Columns are built from the data only when the layout defined none, so a saved
            ' layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        'Kiểm tra nếu dataentry lưới mà chưa kết thúc dữ liệu thì không xử lý.
        '===================================================================
        If AP_Branch1.DataSave = False Then Exit Sub
        ' If any filter control cannot commit its pending edit, the print stops before ParaFR is
        ' changed.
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
            ' Only grid mode 2 sets IsReturn, and it reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_Branch1.TextSelected + AP_Depart1.TextSelected + AP_EmpList1.TextSelected
        End With
        ' If RunSP fails before it assigns a table, DataRpt is left as this empty table rather
        ' than the previous result.
        DataRpt = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so on an empty result it stays
                ' open for new filters.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim ClassPivot As New FR.FR_clsPivot
                With ClassPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt", so a
                    ' name containing "YP_frm39" gives "YP_rpt39".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table the procedure wrote, named from the output name:
                    ' for output name ABC the query reads [zABC_YP_tmp39Weave].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_YP_tmp39Weave]"
                End With
                FR.FR_MenuFR.PivotShow(ClassPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Any exception is shown in a message and returns False; a Nothing result returns False, and Print then stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim Ok As Boolean = False

        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt39Split"

                ' Clears parameters left from any earlier command on the shared JS_Common.JS_SVR
                ' object before this command's are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@EmpID", ParaFR.StaffID)
                ' TransID is the first three characters of MenuID. A shorter MenuID makes
                ' Substring throw, and the error is shown by the Catch below.
                .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3))
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            If DataRpt Is Nothing = False Then Ok = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Ok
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
            .Listed.Except = ""
        End With
        With AP_EmpList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' The handlers are added here, after the controls are set up, so each button press runs
        ' Print in mode 1, 2 or 3.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles, such as group rows, are skipped, so only data cells get the
        ' shading.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            ' Matches on the column Name set by the layout. Any other column keeps its default
            ' look.
            Case "WorkHour", "SalaAmt"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
            Case Else
        End Select
    End Sub
End Class
