' Runs the YP_rpt43Coated stored procedure and shows its result in one of three views picked from
' the print bar. Load sets up the grid and wires the bar's buttons, each passing a mode to Print.
' Print fills ParaFR, calls RunSP to load DataRpt, and then shows a grid (mode 2), a pivot (mode
' 3) or a report preview (any other mode). The pivot does not use DataRpt; it queries a table
' whose name is built from JS_OutputName, the same value passed to the procedure.
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs.JS_Common
Public Class YP_rpt43Coated
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oLayout As New Libs.JS_BandLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are created from the data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            ' Only grid mode sends IsReturn as true to the procedure.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        DataRpt = New DataTable
        ' RunSP has already shown any error, so Print stops before changing any view.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2          'Xem lưới
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The dock panel stays open when no rows come back.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide
            Case 3          'Xem pivot
                Dim frm As New FR.FR_clsPivot
                With frm
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' For example, a form name of YP_frm43Coated becomes YP_rpt43Coated, and a
                    ' name without "_frm" stays the same.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_YP_tmp43Coated]"
                End With
                FR.FR_MenuFR.PivotShow(frm)
            Case Else       'Xem truoc khi in Hoac xuat excel
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt43Coated"
                .SqlParaClear()
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With
            ' An empty table still counts as success; only Nothing or an exception returns False.
            If Not DataRpt Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniGrid()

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
