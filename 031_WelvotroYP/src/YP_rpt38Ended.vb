' Runs the YP_rpt38Ended stored procedure for a chosen period, department and item selection, and
' shows the result in one of three ways: a printed report, a read-only grid or a pivot. Each
' print-bar button calls Print with a mode number. Print saves both selectors, fills ParaFR and
' calls RunSP, which puts the returned table in DataRpt. Only the grid mode sends IsReturn as
' True.
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class YP_rpt38Ended
    Private Property DataRpt As New DataTable
    Private Property ParaFR As New JS_ParaFR
    Private Property Setup As New YP_clsSetup

    Private Sub IniGrid()
        Setup.DataGet()
        dgcGrid.Dock = DockStyle.Fill

        ' The saved band layout is applied before the column count is checked, so the grid builds
        ' its own columns only when the layout supplied none.
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Function OptionSave() As Boolean

        ' Both selectors must save, or nothing runs. The item selector is not tried if the
        ' department selector fails.
        If Not AP_Depart1.DataSave Then Return False
        If Not AP_ItemListed1.DataSave Then Return False

        Return True
    End Function

    ''' <summary>
    ''' iReturn is 1 for a printed report, 2 for the grid and 3 for the pivot. Any other value falls
    ''' through to the report.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        If Not OptionSave() Then Exit Sub
        With ParaFR()
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .DepartID = AP_Depart1.Text
            .ItemID = AP_ItemListed1.Text
            ' Becomes True only for mode 2, so the report and pivot modes call the procedure with
            ' IsReturn False.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iData = 0
            .OptionText = AP_Depart1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataRpt = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' When no rows come back, the method leaves before the dock panel is hidden, so
                ' the option panel stays visible.
                If dgbGrid.RowCount <= 0 Then Exit Sub

                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim Pivot As New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form name, so a name such as "A_frmB"
                    ' becomes "A_rptB".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name is built from the same JS_OutputName that RunSP
                    ' passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp38Ended1]"
                End With
                FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when any exception is thrown, after showing its message. A non-Nothing table
    ''' counts as success even when it has no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt38Ended"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                ' This value also names the table that the pivot mode queries.
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable
            End With

            If DataRpt IsNot Nothing Then bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        With AP_Depart1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = ""
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Leaves out of the item list any entries whose iItem is 7 or 8.
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()

        ' Handlers are attached only after the selectors and dates are set up, so a click can't
        ' run Print on unset options.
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

End Class
