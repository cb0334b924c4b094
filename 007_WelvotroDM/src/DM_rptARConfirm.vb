' A filter form for a confirmation report. It gathers the branch, account, object group, object,
' period and a day window. Print copies those values into ParaFR and runs the DM_rptConfirm stored
' procedure through RunSP. It then shows the result as a grid, a pivot or a printed report,
' depending on which print-bar button was clicked. Me_Load scopes each lookup list and wires the
' buttons, so it must run before any print.
Option Compare Text
Imports Welvotro.Libs

Public Class DM_rptARConfirm

    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _bandLayout As New JS_BandLayout
        With _bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-populated only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Each lookup must save its selection; the first failure aborts before ParaFR is touched.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjGrpList.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub
        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid view (code 2) marks the run as a return.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 1
            .ListID = "1%"
            .Date1 = cldDate.DateTime.AddDays(nudDay.Value)
            .Date3 = cldDate.DateTime
            .iFilter = CInt(nudDay.Value)
            .OptionText = txtOptionText.Text
        End With
        ' Cleared so a failed run cannot leave the previous result behind.
        DataDetail = New DataTable
        ' RunSP reports exceptions itself, so a failed run stops here.
        If Not RunSP() Then Exit Sub
        ' 1 prints, 2 shows the grid and 3 shows the pivot; any other code falls through to the
        ' printed report.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when there are rows, so an empty result keeps the
                ' filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim pvt As New FR.FR_clsPivot
                With pvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "DM_frmConfirm" gives the pivot file
                    ' "DM_rptConfirm".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP sent as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpConfirmBal1]"
                End With
                FR.FR_MenuFR.PivotShow(pvt)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Public Function RunSP() As Boolean
        ' Returns True only when the call raises no exception and yields a non-Nothing table. On
        ' an exception it shows the message and returns False.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptConfirm"
                ' JS_SVR is shared, so parameters left by earlier calls are cleared first. Date1,
                ' Date3, BranchID and OptionText are not sent.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each list gets the session and menu so its lookup is scoped to this report.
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
            ' Limits accounts to unlocked leaf accounts whose code starts at or below '2' and
            ' whose iAccount is 2 or 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount IN (2,3)))"
        End With

        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With

        AP_PeriodDate1.DataLoad()
        IniGrid()
        nudDay.Value = 30
        cldDate.DateTime = Today
        ' These handlers map the print, grid and pivot buttons to Print codes 1, 2 and 3.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

End Class
