''' <summary>
''' Runs an inventory adjustment report from filters chosen on the form, and shows the result as a
''' printed report, an on-form grid or a pivot. Me_Load prepares the pickers and the grid. The three
''' print-bar buttons all go through Print, which checks every picker and copies the filters into
''' ParaFR. Print then calls RunSP, which runs ProcName with those values and fills DataList.
''' Double-clicking a grid row reuses ParaFR to open a card or a ledger for that item.
''' </summary>
Public Class IM_rptRecordAdj
    ''' <summary>
    ''' Each RunSP call replaces this table, and only the grid path binds it, so the pivot and print
    ''' paths ignore its rows.
    ''' </summary>
    Private Property DataList As DataTable = New DataTable
    Public Property ParaFR As Welvotro.Libs.JS_ParaFR = New Libs.JS_ParaFR
    ''' <summary>The report's procedure; it also fills z&lt;OutputName&gt;_IM_tmp&lt;name after IM_rpt&gt;2 for the pivot.</summary>
    Protected Property ProcName As String = "IM_rptRecordAdj"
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
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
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

        AP_PeriodDate1.DataLoad()
        GridView()
        AP_Option2Chk1.ValueGrp = 3
        ' When MenuAllow.iSPC is positive, the option is forced on and locked, so a grid
        ' double-click always opens IM_Card.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If
    End Sub
    Private Sub GridView()
        Dim GridLayout As New Libs.JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the saved layout left the view empty,
            ' so a stored layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Only a double click on a data row counts, because group rows and other special rows have
        ' negative handles. ItemID then overwrites the picker value that Print stored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ParaFR.iReturn = 2
            ParaFR.ItemID = CStr(dgvView.GetRowCellValue(e.RowHandle, "ItemID"))
            If AP_Option2Chk1.IsChecked Then
                Call IM_Print.IM_Card(ParaFR)
            Else
                Call IM_Print.IM_Ledger(ParaFR)
            End If
        End If
    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 turns the check on. Other options leave it as it is.
        If AP_Option2Chk1.ValueOpt = 2 Then
            AP_Option2Chk1.IsChecked = True
        End If
    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 1 prints, 2 fills the grid, 3 opens the pivot. The pickers are
    ''' saved in order, and the first one that fails stops the run before ParaFR is changed.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' Colour and size are not chosen on this form, so both are fixed at "%".
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only for the grid path, and it reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' RunSP shows any exception's message and returns False, so a failed query leaves the grid
        ' and the pivot unchanged.
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim FrmPivot As New FR.FR_clsPivot

                With FrmPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    ' _ParaFR is the backing field of ParaFR, so these are the dates just set
                    ' above.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Mid from position 7 drops "IM_rpt", so the query becomes SELECT * FROM
                    ' [z<OutputName>_IM_tmpRecordAdj2].
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_IM_tmp" & Mid(ProcName, 7) & "2]"
                End With
                Call FR.MenuFR.PivotShow(FrmPivot)
            ' This branch covers _iReturn = 1, and it hands ParaFR to the report viewer instead of
            ' using DataList.
            Case Else
                Call FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Reads its inputs from ParaFR, so Print must fill ParaFR before calling it. The branch,
    ''' period and option text are not sent to the procedure. It returns True only when a table came
    ''' back.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = ProcName
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                ' DataList is assigned before the Nothing check, so a Nothing result also clears
                ' the previous table.
                DataList = .ReturnDataTable
            End With
            If DataList IsNot Nothing Then _Return = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _Return
    End Function
End Class
