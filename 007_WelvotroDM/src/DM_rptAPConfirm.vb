' Collects branch, account, object group, object, period and day-offset filters, runs the
' DM_rptConfirm stored procedure and shows the result in one of three ways. The three print-bar
' buttons all call Print with a mode: 1 hands ParaFR to the report viewer, 2 binds the returned
' table to the grid, and 3 opens a pivot over a table whose name is built from JS_OutputName. Load
' sets up the list controls and defaults before any button can run Print, and Print fills ParaFR
' before RunSP reads it.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class DM_rptAPConfirm
    Inherits JS_Form

    ''' <summary>
    ''' Holds the last procedure result; Print resets it before each run, and only mode 2 binds it
    ''' to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Load"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated automatically only when the saved band layout supplied none,
            ' so a stored layout is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(_iReturn As Byte)
        ' Each selector's DataSave must succeed; if any returns False, ParaFR is not filled and
        ' the procedure does not run.
        If Not AP_Branch1.DataSave Then Return
        If Not AP_AcctListed1.DataSave Then Return
        If Not AP_ObjGrpList.DataSave Then Return
        If Not AP_ObjectListed1.DataSave Then Return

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
            ' IsReturn is True only for the grid mode, and it is sent to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = 1
            .ListID = "3%"
            ' Overwrites the Date1 set above with the base date plus nudDay days, so today with 30
            ' gives a date 30 days ahead; Date3 keeps the base date and iFilter keeps the day
            ' count.
            .Date1 = cldDate.DateTime.AddDays(CDbl(nudDay.Value))
            .Date3 = cldDate.DateTime
            .iFilter = CInt(nudDay.Value)
            .OptionText = txtOptionText.Text
        End With

        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock is hidden only when the grid received rows, so an empty result
                ' leaves the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The comparison ignores case, so "_frm" in the form name becomes "_rpt"
                    ' whatever its casing.
                    .PivotFile = Replace(Name, "_frm", "_rpt", , , CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName value that RunSP passes to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpConfirmBal1]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the call throws (the error is shown to the user) or yields Nothing. Of the dates,
    ''' only Date2 is sent to the procedure.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptConfirm"
                ' Clears parameters left from any earlier command on the shared JS_SVR object
                ' before adding this call's set.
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
            If IsNothing(DataDetail) = False Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ' Limits the account list to unlocked, non-parent accounts whose AccountID starts with
            ' '3' or higher and whose iAccount is 2 or 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount IN (2,3)))"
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
        cldDate.DateTime = Today
        ' Default base date is today with a 30-day offset, which Print turns into Date1 and
        ' iFilter.
        nudDay.Value = 30

        ' Each print-bar button is wired here to one Print mode.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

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
