' Invoice report screen: on load it sets up the branch picker, period dates and data layer, builds
' a banded grid layout and connects the print bar buttons. Each button calls Print with a mode (1
' report, 2 grid, 3 pivot). Print copies the screen's filters into ParaFR, then RunSP runs the
' stored procedure into DataDetail. The result is then shown in the grid, in a pivot over an
' output table, or in the report viewer. ParaFR must be filled before RunSP, which reads its
' parameters from it.
Option Compare Text

Imports DevExpress.XtraBars.Docking

Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class GA_rptInvInVerified
    ''' <summary>
    ''' Holds the stored procedure's rows; Print resets it before each run and RunSP overwrites it.
    ''' </summary>
    Private Property DataDetail As New DataTable

    Public Property ParaFR As New JS_ParaFR

    Private Sub Grid()
        'lưới.
        dgcGrid.Dock = DockStyle.Fill
        Dim BandedLayout As New JS_BandedLayout
        With BandedLayout
            .GridID = MenuAllow.MenuID '14/05/2019
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-created from the data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The custom bands look columns up by field name, so they are skipped until columns exist.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        'tạo group tay
        'Thông tin hóa đơn
        Dim band2 As New JS_HeaderBand
        With band2
            .Caption = "Thông tin hóa đơn"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("InvForm"))
            .Columns.Add(dgbGrid.Columns("InvSeri"))
            .Columns.Add(dgbGrid.Columns("InvNo"))
            .Columns.Add(dgbGrid.Columns("InvDate"))
            .Columns.Add(dgbGrid.Columns("InvBuyer"))
            .Columns.Add(dgbGrid.Columns("InvRemark"))
        End With

        Dim band3 As New JS_HeaderBand
        With band3
            .Caption = "Giá trị hóa đơn"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("BaseAmtBefVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtVat"))
            .Columns.Add(dgbGrid.Columns("BaseAmtAftVat"))
        End With

        Dim band4 As New JS_HeaderBand
        With band4
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("VatID"))
            .Columns.Add(dgbGrid.Columns("VatAcctID"))
        End With

        ' Captions for the built-in fixed and scroll bands; bands 2 to 4 are added after them with
        ' VisibleIndex 2 to 4.
        dgbGrid.BandFixed.Caption = "Người bán"
        dgbGrid.BandScroll.Caption = "Thông tin người bán"

        dgbGrid.Bands.Add(band2)
        dgbGrid.Bands.Add(band3)
        dgbGrid.Bands.Add(band4)
        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Nothing is filled or run if the branch selection fails to save.
        If Not AP_Branch1.DataSave() Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2

            .EntryID = txtInvCode.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode: ClickGrid passes 2, giving True; modes 1 and 3 give False.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected
        End With
        ' Cleared first so an earlier result is not reused.
        DataDetail = New DataTable

        ' RunSP returns False on any exception (after showing its message) or a Nothing table, and
        ' the screen then stays as it was.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides once rows are shown and stays open on an empty
                ' result so filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                Dim PivotLayout As New FR_clsPivot

                With PivotLayout
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Uses the same JS_OutputName that RunSP passes as @OutputName, so the pivot
                    ' reads the output table named from that value.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvInVerified2]"
                End With

                MenuFR.PivotShow(PivotLayout)
            Case Else

                ' Mode 1, and any other value, opens the report with the filled ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvInVerified"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)   'ngày đầu tiên.
                .SqlParaAdd("@Date2", ParaFR.Date2)   'ngày cuối cùng.
                .SqlParaAdd("@InvCode", ParaFR.EntryID)
                ' The amount filter is read straight from the control, not from ParaFR.
                .SqlParaAdd("@InvAmt", nudInvAmt.Value)

                .SqlParaAdd("@iData", ParaFR.iData)   'Lớp dữ liệu
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' A Nothing table leaves the result False, as does any exception caught below.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        ' In a dual setup the data layer defaults to 2.
        If SetupAP.IsDual Then
            AP_iData1.Value = 2
        End If

        AP_PeriodDate1.DataLoad()

        ' The layout is built before the button handlers are attached, so no Print call can reach
        ' the grid before it exists.
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    ''' <summary>
    ''' Report mode.
    ''' </summary>
    Private Sub ClickPrint(sender As System.Object, e As System.EventArgs)
        Print(1)
    End Sub

    ''' <summary>
    ''' Grid mode.
    ''' </summary>
    Private Sub ClickGrid(sender As System.Object, e As System.EventArgs)
        Print(2)
    End Sub

    ''' <summary>
    ''' Pivot mode.
    ''' </summary>
    Private Sub ClickPivot(sender As System.Object, e As System.EventArgs)
        Print(3)
    End Sub

End Class
