' Collects filter choices from list controls, runs the stored procedure IM_rptLotJournal and shows
' its rows as a grid, a pivot or a report. Load sets up the list controls and the grid. Activated
' acts only on a drill-down: it copies the incoming ParaFR values back into the controls and
' prints at once. Print checks every list control and writes the choices into ParaFR. RunSP reads
' ParaFR and fills DataList, which Print then displays. Double-clicking a grid row opens the
' document that row came from.
Option Compare Text
Imports Welvotro.Libs

Public Class IM_rptLotJournal
    '============================================================================
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Only a drill-down runs this handler, and the flag is cleared further down, so later
        ' activations of the form stop here.
        If ParaFR.IsThrilldown = False Then Exit Sub
        ' Report options below 3 are raised to 3, so an incoming value of 1 becomes 3.
        If ParaFR.iReport < 3 Then ParaFR.iReport = 3
        AP_iData1.Value = ParaFR.iData
        AP_Option2Chk1.ValueGrp = ParaFR.iReport
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' The "<Listed>" marker in each incoming filter is replaced by "%" before it goes into the
        ' list control.
        AP_ObjList1.Text = Replace(ParaFR.ObjectID, "<Listed>", "%")
        AP_IEModeList1.Text = Replace(ParaFR.EntryID, "<Listed>", "%")
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_LotList1.Text = Replace(ParaFR.LocalID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")
        ' The flag is cleared before printing, so any activation during or after Print returns at
        ' the guard above and does not run the report again.
        ParaFR.IsThrilldown = False
        ' The caller's iReturn picks the output: 2 fills the grid, 3 opens a pivot, and any other
        ' value shows the report.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            ' Each list control gets the session, the menu and its own list and filter codes. The
            ' account list also gets an Except expression, passed on exactly as written.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_IEModeList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIE"
            .Listed.FilterID = "CLIE"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_LotList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIL"
            .Listed.FilterID = "CLIL"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        ' The period control is loaded before the grid layout is built.
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub
    Private Sub GridView()
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            ' The saved layout is keyed by MenuID.
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' A single click does nothing, and negative row handles, which DevExpress gives to group
        ' rows, are skipped.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _MenuAllow As New JS_MenuAllow
            With _MenuAllow
                ' The row's TransID is used as the menu to open and its DocumentID as the entry,
                ' and MenuMdi then opens that screen.
                .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(_MenuAllow)
        End If
    End Sub
    '============================================================================
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any list control's DataSave returns False, Print stops before ParaFR is changed and
        ' nothing runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjList1.DataSave = False Then Exit Sub
        If AP_IEModeList1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_LotList1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' ReportID joins the menu and the option with a dot, so menu "M" with option 3 gives
            ' "M.3".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .EntryID = AP_IEModeList1.Text
            .ObjectID = AP_ObjList1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LotList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode (2), and it is passed to the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selected texts are joined in this fixed order, with the lot text last, not in
            ' the order the fields are assigned above.
            .OptionText = AP_Branch1.TextSelected & AP_ObjList1.TextSelected & AP_IEModeList1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_LotList1.TextSelected
        End With

        ' RunSP returns False on a Nothing result or any exception, and Print then ends; an
        ' exception is shown to the user first.
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _pivot As New FR.FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpLotJournal2]"
                End With
                FR.MenuFR.PivotShow(_pivot)
            Case Else
                ' Mode 1 and every value other than 2 or 3 end here, passing the whole ParaFR to
                ' the report viewer.
                FR.MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub
    '===================================================================
    Private Function RunSP() As Boolean
        ' The result stays False unless a table actually comes back.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptLotJournal"
                ' Clearing first stops parameters left on JS_SVR from an earlier call being sent
                ' again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' The filter fields are sent under different parameter names: EntryID as
                ' @IEModeID, AccountID as @IvmAcctID and LocalID as @LotNo.
                .SqlParaAdd("@IEModeID", ParaFR.EntryID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LotNo", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' DataList is replaced even when the call returns Nothing, so a failed run leaves no
            ' earlier rows in it.
            If DataList IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
End Class
