' Runs the GA_rptInvCheck procedure over a date period, a set of branches and a set of non-parent
' accounts, and shows the result as a printed report, a grid or a pivot window. Me_Load sets up
' the two pickers, the starting iData, the period control and the grid layout. Print has both
' pickers save their selections, fills ParaFR and calls RunSP, then routes DataList or ParaFR by
' the mode number. A double-click on a grid row opens the document that row names.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class GA_rptInvCheck
    Inherits JS_Form

    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '----------------------------------------------------------------------------------------------------------
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Only accounts with IsParent=0 are offered.
            .Listed.Except = "(IsParent=0)"
        End With
        '----------------------------------------------------------------------------------------------------------
        If JS_Common.SetupAP.IsDual Then AP_iData1.Value = 2
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        '---------------------------------------------------------------------------------
        Dim oLayout As New JS_GridLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are generated from the data only when the restored layout defined none.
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
        ' Clicks above 1 is a double-click; requiring RowHandle >= 0 skips group rows and the
        ' other special rows, whose handles are negative in the DevExpress grid.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim oMenuAllow As New JS_MenuAllow
            With oMenuAllow
                ' The row's TransID picks the menu to open and its DocumentID picks the entry, so
                ' the document opens in its own screen.
                .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(oMenuAllow)
        End If
    End Sub
    Private Sub Print(_iReturn As Byte)
        ' A False from either picker's DataSave stops Print before the procedure runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        '-----------------------------------------------------------------
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            ' The account selection text is passed to the procedure as @AccountID.
            .AccountID = AP_AcctListed1.Text
            ''''''''''''''''''''''''''''''''''''''
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for the grid mode.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With
        '-----------------------------------------------------------------
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2 'Xem lưới
                ' Unlike the other report screens, grid mode here does not switch tabs or change
                ' the dock panel.
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    ' _ParaFR is the backing field of the auto-implemented ParaFR property, so it
                    ' is the same object Print just filled.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' With JS_OutputName "U1" this reads the table zU1_GA_tmpInvCheck2.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvCheck2]"
                End With
                MenuFR.PivotShow(oPivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' There is no explicit False return, so an exception (shown here) or a Nothing table both
    ''' return False, and Print stops before showing anything.
    ''' </summary>
    Private Function RunSP() As Boolean
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvCheck"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' This procedure takes the period's dates rather than its period codes.
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable
            End With
            If DataList IsNot Nothing Then Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
