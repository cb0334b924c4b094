' A report form that takes a period and a branch selection, runs the EV_rptInvoiceTrial stored
' procedure and shows the result as a banded grid, a pivot or a printed report. On load it sets up
' the branch list, loads the period dates, builds the grid bands and attaches the three print-bar
' buttons. Each button calls Print with a mode code. Print fills the shared ParaFR object, and
' RunSP then reads it to build the procedure parameters and fill DataDetail. Pivot mode instead
' queries a table whose name is built from JS_OutputName, the same value sent as @OutputName.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs.JS_Function
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.ToolbarForm
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.FR

Public Class EV_rptInvoiceTrial

    ''' <summary>
    ''' Holds the table from the last RunSP call. Grid mode binds it directly.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

#Region "Init"
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim objBand = New JS_BandLayout
        With objBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-populate is on only when the saved layout produced no columns. In that case the
            ' method returns below before building bands, because the named columns would not
            ' exist yet.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(dgbGrid.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Each band groups existing columns under a caption. VisibleIndex values 2 to 9 place
        ' these bands after bands 0 and 1, which both get the same caption further down.
        Dim band1 = New JS_HeaderBand With {.Caption = "", .VisibleIndex = 2}
        band1.Columns.Add(dgbGrid.Columns("InvCount"))

        Dim band2 = New JS_HeaderBand With {.Caption = "Hóa đơn đầu kỳ", .VisibleIndex = 3}
        band2.Columns.Add(dgbGrid.Columns("InvNo1B"))
        band2.Columns.Add(dgbGrid.Columns("InvNo2B"))

        Dim band3 = New JS_HeaderBand With {.Caption = "Phát hành trong kỳ", .VisibleIndex = 4}
        band3.Columns.Add(dgbGrid.Columns("InvNo1A"))
        band3.Columns.Add(dgbGrid.Columns("InvNo2A"))

        Dim band4 = New JS_HeaderBand With {.Caption = "Số đã sử dụng", .VisibleIndex = 5}
        band4.Columns.Add(dgbGrid.Columns("InvNo1"))
        band4.Columns.Add(dgbGrid.Columns("InvNo2"))
        band4.Columns.Add(dgbGrid.Columns("iCount"))

        Dim band5 = New JS_HeaderBand With {.Caption = "", .VisibleIndex = 6}
        band5.Columns.Add(dgbGrid.Columns("iUsed"))


        Dim band6 = New JS_HeaderBand With {.Caption = "Xóa/thay thế", .VisibleIndex = 7}
        band6.Columns.Add(dgbGrid.Columns("iDel"))
        band6.Columns.Add(dgbGrid.Columns("InvDel"))

        Dim band7 = New JS_HeaderBand With {.Caption = "Hủy bỏ", .VisibleIndex = 8}
        band7.Columns.Add(dgbGrid.Columns("iCancel"))
        band7.Columns.Add(dgbGrid.Columns("InvCancel"))

        Dim band8 = New JS_HeaderBand With {.Caption = "Cuối kỳ", .VisibleIndex = 9}
        band8.Columns.Add(dgbGrid.Columns("InvCountE"))
        band8.Columns.Add(dgbGrid.Columns("InvNo1E"))
        band8.Columns.Add(dgbGrid.Columns("InvNo2E"))

        dgbGrid.Bands(0).Caption = "Hóa đơn"
        dgbGrid.Bands(1).Caption = "Hóa đơn"
        dgbGrid.Bands.Add(band1)
        dgbGrid.Bands.Add(band2)
        dgbGrid.Bands.Add(band3)
        dgbGrid.Bands.Add(band4)
        dgbGrid.Bands.Add(band5)
        dgbGrid.Bands.Add(band6)
        dgbGrid.Bands.Add(band7)
        dgbGrid.Bands.Add(band8)
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' Nothing is queried when the branch control's DataSave returns False.
        If AP_Branch1.DataSave = False Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode (2). Print and pivot modes send False.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected
        End With

        ' Resetting before the run means a failed call cannot leave the previous result in place.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when there are rows and stays visible when the
                ' result is empty.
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
                    ' For a form named "EV_frmX" this gives "EV_rptX". Names without "_frm" are
                    ' passed unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' With JS_OutputName "ABC" this selects from [zABC_EV_tmpInvoiceTrial2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_EV_tmpInvoiceTrial2]"
                End With
                FR_MenuFR.PivotShow(objPiv)
            ' Mode 1, and any other value besides 2 and 3, sends ParaFR to the report viewer.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        Dim blnReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "EV_rptInvoiceTrial"
                ' JS_SVR is shared, so parameters left from an earlier command are cleared before
                ' these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then blnReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Any exception is shown to the user and gives False. A table with no rows still counts as
        ' success.
        Return blnReturn
    End Function
#End Region

#Region "Event"
    ''' <summary>
    ''' The branch list identifiers are set here, and Grid runs before any data is bound, so the
    ''' bands are built from the saved layout.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        AP_PeriodDate1.DataLoad()
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    'Print
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        ' Modes: 1 prints the report, 2 fills the grid and 3 opens the pivot.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

#End Region


End Class
