' Collects a period, branch, account and object filter, runs the DM_rpt51Credit stored procedure,
' and shows the result as a printed report, a banded grid or a pivot. Me_Load sets up the pickers,
' builds the grid bands and wires the three print-bar buttons to Print with modes 1, 2 and 3.
' Print checks the pickers, fills ParaFR, then calls RunSP, which reads ParaFR and replaces
' DataDetail. Print then branches on the mode.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Public Class DM_rpt51Credit
    Private Property DataDetail As New DataTable
    Public Property ParaFR As Libs.JS_ParaFR = New JS_ParaFR
#Region " Grid Dữ liệu "
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim layout As New JS_BandLayout
        With layout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        ' Columns are generated from the DataTable only when the saved layout supplied none, so an
        ' existing layout keeps its columns.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True

        Dim ba1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        ba1 = dgbGrid.Bands("grdBand1")
        ' Bands 4–6 become children of band 1 and bands 7–9 children of band 3, giving two-level
        ' headers.
        ba1.Children.Add(dgbGrid.Bands("grdBand4"))
        ba1.Children.Add(dgbGrid.Bands("grdBand5"))
        ba1.Children.Add(dgbGrid.Bands("grdBand6"))
        ba1.VisibleIndex = 1
        ba1.Visible = True

        Dim ba3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        ba3 = dgbGrid.Bands("grdBand3")
        ba3.Children.Add(dgbGrid.Bands("grdBand7"))
        ba3.Children.Add(dgbGrid.Bands("grdBand8"))
        ba3.Children.Add(dgbGrid.Bands("grdBand9"))
        ba3.Visible = True
        ba3.VisibleIndex = 2

        dgbGrid.HideBand()
    End Sub
#End Region
#Region " Xem dữ liệu "
    Private Sub Print(ByVal _iReturn As Byte)
        ' Every picker must save successfully before its value is read. The first False aborts
        ' Print before any query runs.
        If (AP_Branch1.DataSave() = False) Then Exit Sub
        If (AP_AcctListed1.DataSave() = False) Then Exit Sub
        If (AP_ObjectListed1.DataSave() = False) Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjectListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode (2), and it is passed to the procedure as
            ' @IsReturn. Report and pivot modes send False.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn

            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The three selection texts are joined with no separator between them.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjectListed1.TextSelected
        End With

        ' Reset before querying: if RunSP throws before assigning, DataDetail stays this empty
        ' table rather than the previous result.
        DataDetail = New DataTable
        ' If RunSP returns False, Print stops here; RunSP shows any exception message.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail : dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim clsPivot As New FR.FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form name; for example "X_frm1" becomes
                    ' "X_rpt1".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table whose name is built from the same JS_OutputName passed to
                    ' the procedure as @OutputName, so it relies on RunSP having just filled it.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmp51Credit2]"
                End With
                FR_MenuFR.PivotShow(clsPivot)

            Case Else 'In báo cáo
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region " Lấy dữ liệu từ SQL "
    ''' <summary>
    ''' Any exception is shown to the user and reported as False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Preset to False so that an exception or a Nothing table both yield False.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rpt51Credit"
                ' JS_SVR is shared through JS_Common, so earlier parameters are cleared before
                ' this call's parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' An empty but non-Nothing table still counts as success.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region " Khai báo thủ tục Me_Load "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Restricts the account list to unlocked, non-parent accounts whose ID starts with
            ' 341.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (AccountID LIKE '341%'))"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' Each button reuses Print with its own mode number.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#End Region
#Region " Xây dựng sự kiện "
    ''' <summary>
    ''' Mode 1 is not matched by any Case in Print, so it falls to Case Else and shows the report.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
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
