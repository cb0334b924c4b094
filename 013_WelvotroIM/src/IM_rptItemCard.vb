' Collects inventory ledger filters (branch, period, account, store, item group, item, data
' option, filter option) and runs the IM_rptItemLedger stored procedure. It then shows the result
' as a bound grid, a pivot view or a printed report. Every path goes through Print: it saves the
' list controls, copies their values into ParaFR, fills DataList through RunSP, then dispatches on
' the requested mode. ParaFR is shared state that a caller can prefill and flag with IsThrilldown,
' so the next activation replays the report.
Option Compare Text

Imports System.ComponentModel
Imports Welvotro.Libs
Imports Welvotro.SVR.SqlSvr
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_rptItemCard

    ''' <summary>
    ''' Holds the table returned by the last successful RunSP; grid mode binds it directly.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Replays only when a caller has set the drill-down flag; ordinary activations do nothing.
        If Not ParaFR.IsThrilldown Then Return
        ' Raises any report option below 3 to 3, e.g. 1 becomes 3, before it is pushed into the
        ' option control.
        If (ParaFR.iReport < 3) Then ParaFR.iReport = 3
        AP_iData1.Value = ParaFR.iData
        AP_Option2Chk1.ValueGrp = CByte(ParaFR.iReport)
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' Turns the "<Listed>" marker back into "%", the same value Print uses for unused colour
        ' and size filters.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")

        ' Cleared before printing so that a later activation, such as returning from the opened
        ' report, does not run it again.
        ParaFR.IsThrilldown = False
        Print(CByte(ParaFR.iReturn))
    End Sub

    ''' <summary>
    ''' Binds each list control to the session and menu and gives it its own list and filter IDs;
    ''' the account list also gets an exclusion expression.
    ''' </summary>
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
        ' Sets filter option 1 as the default, then loads period data and applies the grid layout.
        AP_Option21.Value = 1
        AP_PeriodDate1.DataLoad()

        GridView()
    End Sub

    Private Sub GridView()
        Dim gridLayout As New JS_GridLayout
        With gridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            ' Auto-creates columns only when the saved layout supplied none; otherwise it keeps
            ' the stored columns.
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

    ''' <summary>
    ''' Reacts only to a double-click on a data row (handle &gt;= 0). It opens the menu named in
    ''' TransID at the document in DocumentID.
    ''' </summary>
    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim _Menu As New JS_MenuAllow
                With _Menu
                    .MenuID = CStr(dgvView.GetRowCellValue(e.RowHandle, "TransID"))
                    .EntryID = CStr(dgvView.GetRowCellValue(e.RowHandle, "DocumentID"))
                End With
                AP.AP_Menu.MenuMdi(_Menu)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mode 2 fills the grid and mode 3 opens the pivot; any other value, such as 1 from the print
    ''' button, opens the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any list control fails to save, Print stops before ParaFR is modified.
        If AP_Branch1.DataSave = False Then Return
        If AP_AcctListed1.DataSave = False Then Return
        If AP_StoreListed1.DataSave = False Then Return
        If AP_ItemGrpListed1.DataSave = False Then Return
        If AP_ItemListed1.DataSave = False Then Return

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            .iFilter = AP_Option21.Value
            ' For example, menu "M" with report option 3 and filter 1 gives "M.31".
            .ReportID = MenuAllow.MenuID & "." & .iReport & .iFilter
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode and passed to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected &
                AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        If RunSP = False Then Return

        Select Case _iReturn
            Case 2
                ' The grid shows whatever RunSP just loaded.
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim _Para As New FR.FR_clsPivot
                With _Para
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    ' _ParaFR is the backing field of ParaFR, so these are the dates just set
                    ' above.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' Reads the table that the procedure was told to fill through @OutputName, so
                    ' both must use the same JS_OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemLedger1]"
                End With
                FR.MenuFR.PivotShow(_Para)
            Case Else
                FR.MenuFR.ReportShow(_ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the procedure returned a table; any exception is shown in a message
    ''' box and yields False.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptItemLedger"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' If the call throws before this point, DataList keeps the table from the previous
                ' run.
                DataList = .ReturnDataTable
            End With
            If Not DataList Is Nothing Then bRunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
        Return bRunSP
    End Function

End Class
