''' <summary>
''' A report form that collects filter values from picker controls, a period selector and text boxes
''' into the shared ParaFR object, runs the YS_rpt4Package stored procedure, and shows the result as
''' a grid, a pivot or a printed report. Print fills ParaFR and then calls RunSP. RunSP executes the
''' procedure and, on success, reads one of the tables named from JS_OutputName into RptData and
''' binds it to the grid. Me_Load must run first: it sets up the pickers with the session and menu
''' IDs and wires the print bar buttons, each of which calls Print with mode 1, 2 or 3.
''' </summary>
Public Class YS_rpt4Package
    Inherits Libs.JS_Form
    Private Property RptData As DataTable = New DataTable
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim obj As Libs.JS_BandLayout = New Libs.JS_BandLayout
        With obj
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when Layout left the band view with no columns, so a
            ' stored layout keeps its own column set.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' If either picker's DataSave returns False, the procedure is not run and nothing is
        ' shown.
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text
            .StoreID = AP_StoreListed1.Text
            .SOID = txtSONo.Text
            .POID = txtPONo.Text
            .MPID = txtPackingID.Text
            .CustomText = txtRemark.Text
            .EntryID = txtEntryID.Text
            ' IsReturn is True only for mode 2 (grid view); modes 1 and 3 leave it False.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = AP_ObjectListed1.TextSelected & AP_StoreListed1.TextSelected
        End With
        ' Any exception inside RunSP is caught and reported there, so a failure ends here.
        If RunSP() = False Then Exit Sub
        ' Mode 2 switches to the grid tab and auto-hides the filter dock only when rows came back,
        ' so an empty result keeps the filters visible; mode 3 builds a pivot over the Package2
        ' table, which RunSP never reads; mode 1 and any other value go to ReportShow with ParaFR.
        Select Case iReturn
            Case 2
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim obj As FR.FR_clsPivot = New FR.FR_clsPivot
                With obj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form Name of "X_frm" gives the pivot file name "X_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YS_tmp4Package2]"
                End With
                FR.FR_MenuFR.PivotShow(obj)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        ' The result stays False if ExecNonTrans reports failure or any step throws.
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YS_rpt4Package"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@SONo", ParaFR.SOID)
                .SqlParaAdd("@PONo", ParaFR.POID)
                .SqlParaAdd("@PackingID", ParaFR.MPID)
                .SqlParaAdd("@EntryID", ParaFR.EntryID)
                .SqlParaAdd("@Remark", ParaFR.CustomText)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                RunSP = .ExecNonTrans()

                If RunSP = True Then
                    .SqlCmdType = CommandType.Text
                    ' An option value of 1 reads the Package1 table; any other value reads
                    ' Package5, which is also ordered by Item, Color and Size. Both names use the
                    ' same JS_OutputName that was passed to the procedure, so they point at that
                    ' run's output.
                    If AP_Option21.Value = 1 Then
                        .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YS_tmp4Package1]" & vbCrLf & vbTab & vbTab & "                    ORDER BY StoreID, ScanDate, PackNo"
                    Else
                        .SqlText = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_YS_tmp4Package5]" & vbCrLf & vbTab & vbTab & "                    ORDER BY StoreID, ScanDate, PackNo, Item, Color, Size"
                    End If
                    ' The procedure's parameters are cleared so they are not sent with the plain
                    ' SELECT.
                    .SqlParaClear()
                    RptData = .ReturnDataTable
                    dgcGrid.DataSource = RptData
                    ' Groups are expanded after each bind so grouped rows show without manual
                    ' expanding.
                    dgbGrid.ExpandAllGroups()
                End If
            End With
        Catch ex As Exception
            RunSP = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSO"
            .Listed.FilterID = "YSO"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "YSS"
            .Listed.FilterID = "YSS"
            .Listed.Except = "(IsLocked=0)"
        End With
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

End Class
