' This form reports outgoing invoices. On load it sets up the branch and account pickers and the
' period. Each toolbar action calls Print with a mode byte: 1 shows the report, 2 the grid, 3 a
' pivot, and 0 shows nothing. Print copies the picker values into the shared ParaFR object, and
' RunSP passes them to the GA_rptInvOut stored procedure, which fills DataList and a per-output
' table. The HTKK menu item reruns Print(0) and then exports from that table. Double-clicking a
' grid row opens that row's source document.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class GA_rptInvOut

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The item's Tag "HTKK" is what JS_PrintBar1_MenuClick matches to start the HTKK export.
        JS_PrintBar1.MenuItemAdd("btnPrint", "mnuHTKK", "Xuất ra Excel HTKK", "HTKK", My.Resources.Notes2)

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA5"
            .Listed.FilterID = "CLA"
            .Listed.Except = "((IsParent=0) AND (iAccount=4))"
        End With

        ' This value reaches the procedure as @iData through ParaFR.iData.
        If JS_Common.SetupAP.IsDual = True Then AP_iData1.Value = 2
        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub

    Private Sub GridView()
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub


    Private Property DataList As New DataTable
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        ' The layout is reapplied before each grid refresh.
        GridView()
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Only double-clicks act, and only on data rows; negative handles are group or special
        ' rows.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim clsMN As New JS_MenuAllow
        With clsMN
            ' TransID picks the menu to open and DocumentID picks the entry within it.
            .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
        End With
        AP.AP_Menu.MenuMdi(clsMN)
    End Sub


#Region "BC ke hoa don"
    Private Sub Print(_iReturn As Byte)
        ' Either picker returning False from DataSave stops the run before any query.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' @IsReturn is True only in grid mode; modes 0, 1 and 3 send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
        End With

        ' ParaFR must be filled first, because RunSP reads every parameter from it.
        If RunSP() = False Then Exit Sub

        ' Mode 0 matches no case, so the call only refreshes DataList and the output table.
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim dv As New FR.FR_clsPivot
                With dv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot reads the table the procedure just filled, named from
                    ' JS_OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_GA_tmpInvOut2]"
                End With
                FR.MenuFR.PivotShow(dv)
            Case 1
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Function RunSP() As Boolean
        ' Stays False when an exception is caught or no table comes back.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptInvOut"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With

            If DataList Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region


    Private Sub JS_PrintBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_PrintBar1.MenuClick
        Select Case Sender.Tag
            Case "HTKK" : HTKK()
        End Select
    End Sub

    Private Sub HTKK()
        ' Any error jumps to L0, so the wait form still closes.
        On Error GoTo L0
        JS_WaitFormShow()
        ' Print(0) reruns the stored procedure, which refills the [z<OutputName>_GA_tmpInvOut2]
        ' table that this export reads, so it must come before Export. The value 0 opens no
        ' view.
        DataList = Nothing
        Print(0)
        ' A picker failure or a failed RunSP leaves DataList as Nothing, and the export is
        ' skipped.
        If DataList Is Nothing Then GoTo L0
        With New HTKK33X
            ' iRank is fixed at 1 and InvForm at an empty string for every exported row.
            .SQL = "SELECT GroupID, 1 AS iRank, '' AS InvForm, InvSeri, InvNo, InvDate, InvName, InvCode, InvRemark, BaseAmtBefVat, VatPer, BaseAmtVat FROM [z" & JS_OutputName & "_GA_tmpInvOut2]"
            .IsOutput = True
            .Export()
        End With
L0:
        JS_WaitFormClose()
    End Sub


    ''' <summary>
    ''' Shared state that Print fills and that RunSP, the pivot and ReportShow read; its SessionID
    ''' is also read on load.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
End Class
