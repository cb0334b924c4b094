' Report screen: the side panel supplies a branch selection and a period, and the stored procedure
' named after the form fills DataDetail. The result then shows as a grid, a pivot or the printed
' report. Print fills ParaFR from the filters and only then calls RunSP, which passes those
' values. The print bar's three buttons map to Print(1), Print(2) and Print(3).
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.FR

''' <summary>
''' Bảng kê hóa đơn điện tử đã xóa bỏ trong kỳ, theo chi nhánh chọn: grid, pivot or report. EV_rptInvoiceList is this
''' screen under its own name: it runs the procedure named after the screen, whose pivot table is EV_tmp<name after EV_rpt>2.
''' </summary>
Public Class EV_rptInvoiceDel

    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

#Region "Init"
    ''' <summary>
    ''' The saved layout is applied first, so AutoPopulateColumns turns on only when that layout
    ''' left the grid without columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns come from the data when the saved layout has none.
            .OptionsBehavior.AutoPopulateColumns = dgbGrid.Columns.Count <= 0
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' _iReturn: 2 shows the grid, 3 opens the pivot, any other value the printed report.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Stops when the branch selection cannot be saved.
        If AP_Branch1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid and reaches the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected
        End With

        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when there are rows and stays open on an empty
                ' result, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim objPiv = New FR_clsPivot
                With objPiv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Mid(Name, 7) drops the first six characters, so "EV_rptInvoiceDel" gives
                    ' "InvoiceDel" and the query reads [z<OutputName>_EV_tmpInvoiceDel2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_EV_tmp" & Mid(Name, 7) & "2]"
                End With
                FR_MenuFR.PivotShow(objPiv)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception returns False, as does a Nothing table, so Print stops before showing
    ''' anything.
    ''' </summary>
    Public Function RunSP() As Boolean
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = Name
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
        Catch ex As Exception
            Return False
        End Try
        Return DataDetail IsNot Nothing
    End Function
#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' The branch list and RunSP both use ParaFR.SessionID.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        ' The handlers are attached here as lambdas, so the three buttons reach Print only after
        ' the screen has loaded.
        AddHandler JS_PrintBar1.ClickPrint, Sub() Print(1)
        AddHandler JS_PrintBar1.ClickGrid, Sub() Print(2)
        AddHandler JS_PrintBar1.ClickPivot, Sub() Print(3)
    End Sub
#End Region

End Class
