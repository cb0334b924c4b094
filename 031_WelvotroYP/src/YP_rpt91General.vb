' Runs a stage-based general report and shows its result one of three ways: printed, in two
' read-only grids, or as a pivot. Each button on the print bar calls Print with a mode code. Print
' checks the stage picker, fills the shared ParaFR, and runs the stored procedure. It then reads
' two tables whose names are built from JS_OutputName, the same value passed to the procedure.
' JS_SVR is one shared command object, so its command type, text and parameters are reset before
' each use.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class YP_rpt91General
    Private Property ListData As DataTable = New DataTable
    Private Property ItemData As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        dgcDetail.Dock = DockStyle.Fill
        Dim BandLayout1 As JS_BandLayout = New JS_BandLayout
        Dim BandLayout2 As JS_BandLayout = New JS_BandLayout
        With BandLayout1
            ' The two grids get distinct IDs, the menu ID plus "1" or "2", so their band layouts
            ' are kept apart.
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbList
            .Layout()
        End With
        With BandLayout2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbDetail
            .Layout()
        End With
        With dgbList.OptionsBehavior
            ' Columns are generated from the bound data only when the band layout left the grid
            ' with no columns; otherwise the laid-out columns are kept.
            .AutoPopulateColumns = CType(IIf(dgbList.Columns.Count <= 0, True, False), Boolean)
            .ReadOnly = True
        End With
        With dgbDetail.OptionsBehavior
            .AutoPopulateColumns = CType(IIf(dgbDetail.Columns.Count <= 0, True, False), Boolean)
            .ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn is 1 for print, 2 for grid and 3 for pivot; any value other than 2 or 3 falls to the
    ''' report viewer.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' Nothing runs unless the stage picker accepts its current selection, so StageID below
        ' always comes from a validated choice.
        If Not AP_StageListed1.DataSave() Then
            Exit Sub
        End If
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .StageID = AP_StageListed1.Text
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        ' A failed procedure run stops here, so no view opens.
        If Not Me.RunSP() Then
            Exit Sub
        End If

        'Call report
        Select Case iReturn
            Case 2  'Xem Grid Dev
                DataLoad()
                tabGrid.SelectedTabPage = page1
                ' The filter panel is hidden only when rows came back; an empty result leaves it
                ' open for another stage choice.
                If dgbList.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3  'Xem Pivot
                Dim Pivot As FR_clsPivot = New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as X_frmY gives the file X_rptY; a name without "_frm" is
                    ' used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [" & "z" & JS_Common.JS_OutputName & "_YP_tmp91General1]"
                End With
                FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' This clears the parameters RunSP left on the shared object before the plain SELECTs
            ' run.
            .SqlParaClear()
            .SqlText = "SELECT * FROM [" & "z" & JS_Common.JS_OutputName & "_YP_tmp91General1] ORDER BY StageID"
            ListData = .ReturnDataTable()
            .SqlText = "SELECT * FROM [" & "z" & JS_Common.JS_OutputName & "_YP_tmp91General2] ORDER BY ObjectID, OrderID, RItemID, StageID, ItemID"
            ItemData = .ReturnDataTable()
        End With
        ' Binding after both reads means each grid shows the result of the latest procedure run.
        dgcList.DataSource = ListData
        dgcDetail.DataSource = ItemData
        dgbList.ExpandAllGroups()
        dgbDetail.ExpandAllGroups()
    End Sub

    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt91General"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@StageID", ParaFR.StageID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' This returns the result of ExecNonTrans; Print treats False as a failure.
            Return .ExecNonTrans()
        End With
    End Function

#Region "Me Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()

        With AP_StageListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' These handlers are attached once, on load; each one only forwards its mode code to
        ' Print.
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
#End Region

End Class
