' Collects filter choices for branch, account, store, lot, item group, item and period, runs the
' IM_rptLotTrial stored procedure, and shows the result as a grid, a pivot or a printed report.
' Me_Load wires each picker list to the session and menu, then lays out the grid. The three
' print-bar buttons call Print with mode 1, 2 or 3. Print checks every picker and fills the shared
' ParaFR, RunSP then loads DataList, and the mode decides the output. Double-clicking a grid row
' reuses ParaFR to open a card or ledger for that row's item.
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class IM_rptLotTrial
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Holds the last table returned by RunSP, and grid mode binds it directly, so each run
    ''' replaces what the grid shows.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Load"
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
            ' Hands the account list a filter expression on IsParent and iAccount in addition to
            ' its list and filter IDs.
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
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


        ' The period picker must be loaded here because Print later reads PeriodID, Date1 and
        ' Date2 from it.
        AP_PeriodDate1.DataLoad()


        GridView()
        ' When iSPC is positive the option is forced on and locked, so a double-click on a row
        ' always opens the card rather than the ledger.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
    End Sub
    Private Sub GridView()

        Dim TmpGridLayout As New Libs.JS_GridLayout

        With TmpGridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            ' Columns are auto-created only when the saved layout supplied none, so a stored
            ' layout is not replaced by the data's own columns.
            DirectCast(.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            DirectCast(.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).ReadOnly = True
        End With

    End Sub


#End Region
#Region "Print"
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
        ' Single clicks and negative row handles (group or special rows) are ignored, so only a
        ' double click on a data row goes on.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub
        ParaFR.iReturn = 2

        ' This overwrites ItemID in the shared ParaFR, but Print refills ItemID from the item
        ' picker before each run, so the single item does not carry over.
        ParaFR.ItemID = dgvView.GetRowCellValue(e.RowHandle, "ItemID")

        If AP_Option2Chk1.IsChecked Then

            IM_Print.IM_Card(ParaFR)
        Else

            IM_Print.IM_Ledger(ParaFR)
        End If
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Picking option value 2 also turns the check on.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True

    End Sub
    Private Sub Print(_iReturn As Byte)
        ' Every picker's DataSave must return True, and the first one that fails stops the run
        ' before ParaFR is touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_LotList1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' For example, menu ID "IM05" with option group 1 gives report ID "IM05.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_LotList1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Colour and size are always sent as the "%" wildcard.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid mode (2), and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The selection texts are joined in the order branch, account, store, item group,
            ' item, lot, which differs from the parameter order above.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_LotList1.TextSelected


        End With

        ' When the query fails, nothing is shown.
        If RunSP() = False Then Exit Sub


        Select Case _iReturn
            Case 2

                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()

            Case 3

                Dim tmp As New FR.FR_clsPivot

                With tmp
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP passes as @OutputName, so it shows whatever that run left in the
                    ' table.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_IM_tmpLotTrial2]"

                End With

                Call MenuFR.PivotShow(tmp)

            Case Else
                MenuFR.ReportShow(ParaFR)

        End Select

    End Sub
    ''' <summary>
    ''' Returns False on any exception, which is shown to the user, and also when no table comes back. An
    ''' empty table still counts as success.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim Str As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptLotTrial"

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@LotNo", ParaFR.LocalID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' @IsNoneIT is True only when the store picker's text is empty.
                .SqlParaAdd("@IsNoneIT", IIf(AP_StoreListed1.Text.Equals(""), True, False))
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)


                DataList = .ReturnDataTable
            End With
            If Not DataList Is Nothing Then Str = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Str

    End Function
#End Region
End Class
