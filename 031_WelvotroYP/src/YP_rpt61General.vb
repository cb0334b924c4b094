' Runs a plan report for a user-chosen period. The period is checked, then the YP_rpt61General
' stored procedure is executed with it and the user's output name. Depending on which print bar
' button was pressed, the result is printed as a report, loaded into a list grid and a detail
' grid, or opened as a pivot. ParaFR carries the period and menu settings used by the report path,
' and RunSP must succeed before the grid or pivot path reads the output tables.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SS

Public Class YP_rpt61General : Inherits JS_Form

    ''' <summary>
    ''' ListData holds the first output table sorted by StageID, and ItemData holds the second,
    ''' which DataLoad binds to the detail grid.
    ''' </summary>
    Private Property ListData As New DataTable
    Private Property ItemData As New DataTable

    Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Applies the stored layouts YP611 and YP612 to the two grids and makes both read-only. It
    ''' also sets the default period of today to ten days ahead, which passes both BefPrint checks.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        dgcDetail.Dock = DockStyle.Fill

        Dim cls As New JS_BandLayout, clsD As New JS_BandLayout
        With cls
            .GridID = "YP611"
            .BandGrid = dgbList
            .Layout()
        End With
        With clsD
            .GridID = "YP612"
            .BandGrid = dgbDetail
            .Layout()
        End With

        With dgbList
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        With dgbDetail
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbList.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With AP_PeriodDate1
            .DataLoad()
            .Date1 = Today
            .Date2 = DateAdd(DateInterval.Day, 10, Today)
        End With
    End Sub

    ''' <summary>
    ''' Adds the unbound decimal date columns for the current period to both grids. It runs on every
    ''' grid request, so the columns follow the period that was just chosen.
    ''' </summary>
    Private Sub DateCol()
        Dim cls As New JS_BandLayout
        With cls
            .GridID = "YP611"
            .BandGrid = dgbList
        End With
        cls.DateColAdd(AP_PeriodDate1.Date1, AP_PeriodDate1.Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", -1, -1, True, 1)
        Dim clsD As New JS_BandLayout
        With clsD
            .GridID = "YP612"
            .BandGrid = dgbDetail
        End With
        clsD.DateColAdd(AP_PeriodDate1.Date1, AP_PeriodDate1.Date2, False, DevExpress.Data.UnboundColumnType.Decimal, "Q", -1, -1, True, 3)

        dgbList.HideBand()
        dgbDetail.HideBand()
    End Sub

    ''' <summary>
    ''' Rejects an end date before today and any span over 30 days. With Date1 on day 0, a Date2 on
    ''' day 30 gives a difference of 30, which is allowed (31 days inclusive), while day 31 is
    ''' refused; the start date itself is not checked against today.
    ''' </summary>
    Private Function BefPrint() As Boolean
        If DateDiff(DateInterval.Day, Today, AP_PeriodDate1.Date2) < 0 Then
            JS_ShowAlert(Me, "Lịch in phải sau ngày hiện tại.", "Thông báo . . .")
            Return False
        End If
        If DateDiff(DateInterval.Day, AP_PeriodDate1.Date1, AP_PeriodDate1.Date2) > 30 Then
            JS_ShowAlert(Me, "Anh/Chị chỉ có thể in lịch trong vòng 31 ngày, kể từ hôm nay.", "Thông báo . . .")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' iReturn selects the output: 1 prints the report, 2 fills the grids and 3 opens the pivot.
    ''' IsReturn is set only for 2.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not BefPrint() Then Exit Sub


        With ParaFR
            .MenuID = MenuAllow.MenuID ' lấy đúng nó chứ nhút, nhỡ có nhiều menu = 1 form thì sao??? >.<
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iData = 0
            .OptionText = ""
        End With

        ' The tables read afterwards are named with the same output name passed to the procedure,
        ' so nothing is shown if the procedure fails.
        If Not RunSP() Then Exit Sub

        If iReturn = 2 Then
            DateCol()
            DataLoad()

            tabGrid.SelectedTabPage = page1
            ' Auto-hides the parameter panel only when rows came back, so an empty result leaves
            ' it open for another try.
            If dgbList.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        ElseIf iReturn = 3 Then
            Dim clsP As New FR_clsPivot
            With clsP
                .MenuID = MenuAllow.MenuID
                .PivotTitle = Me.Text
                ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                .Date1 = ParaFR.Date1
                .Date2 = ParaFR.Date2
                .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp61General1]"
            End With
            FR_MenuFR.PivotShow(clsP)
        Else
            FR_MenuFR.ReportShow(ParaFR)
        End If
    End Sub

    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()

            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp61General1] ORDER BY StageID"

            ListData = .ReturnDataTable()

            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp61General2] ORDER BY ObjectID, OrderID, RItemID, StageID, FItemID"
            ItemData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        dgcDetail.DataSource = ItemData
        dgbList.ExpandAllGroups()
        dgbDetail.ExpandAllGroups()
    End Sub

    Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt61General"
            .SqlParaClear()

            ' MenuID must be at least three characters long, since only its first three are sent
            ' as the transaction ID.
            .SqlParaAdd("@TransID", MenuAllow.MenuID.Substring(0, 3)) ' Lưu trong FR_ObjectList via TransID of WF_MenuList
            .SqlParaAdd("@PlanDate1", ParaFR.Date1)
            .SqlParaAdd("@PlanDate2", ParaFR.Date2)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Return .ExecNonTrans()
        End With
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()

        ' The handlers are attached once on load, and all three route through Print with a
        ' different mode.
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


End Class
