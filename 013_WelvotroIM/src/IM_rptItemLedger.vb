' Collects ledger filters (branch, period, account, store, item group, item and data option), runs
' the IM_rptItemLedger stored procedure, and shows the result as a grid, a pivot or a report.
' ParaFR is the shared state. Print copies control values into it, RunSP reads its fields as SQL
' parameters, and the report viewer receives it. When ParaFR arrives flagged for drilldown,
' Activated copies its values back into the controls and reruns Print in the stored output mode.
' Load must set up the list controls before Print can validate them.
Option Compare Text

Imports Welvotro.Libs.JS_Functions
Imports Welvotro.Libs.JS_Common
Imports Welvotro.SVR

Public Class IM_rptItemLedger

    ''' <summary>
    ''' Holds the table from the last RunSP call, which replaces it. It is bound to the grid only in
    ''' mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

#Region "Form Events"

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Activated fires each time the form gains focus. The flag is cleared further down, so the
        ' restore and rerun happen once per drilldown.
        If ParaFR.IsThrilldown = False Then Return
        ' Values above 2 are reset to 1 before they reach the option group, so a stored 3 comes
        ' back as 1.
        If ParaFR.iReport > 2 Then ParaFR.iReport = 1

        AP_iData1.Value = ParaFR.iData
        AP_Option2Chk1.ValueGrp = ParaFR.iReport

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch

        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        ' A stored "<Listed>" token is shown in the box as the "%" wildcard.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_StoreListed1.Text = Replace(ParaFR.StoreID, "<Listed>", "%")
        AP_ItemGrpListed1.Text = Replace(ParaFR.ItemGrpID, "<Listed>", "%")
        AP_ItemListed1.Text = Replace(ParaFR.ItemID, "<Listed>", "%")

        ParaFR.IsThrilldown = False

        ' Reuses the stored output mode (1 report, 2 grid, 3 pivot), so a drilldown reopens in the
        ' same view.
        Print(ParaFR.iReturn)

    End Sub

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
            ' Leaves rows with IsParent=0 and iAccount=5 out of the account list.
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

        ' Starts with filter option 1, which Print sends as iFilter.
        AP_Option31.Value = 1
        AP_PeriodDate1.DataLoad()
        GridView()
    End Sub

    Private Sub GridView()
        Dim _ClsGrid As New Libs.JS_GridLayout
        With _ClsGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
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
        ' Reacts only to double clicks on data rows, because negative handles (group rows) have no
        ' document values.
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return

        Dim _ClsMenu As New Libs.JS_MenuAllow
        With _ClsMenu
            ' The row's TransID and DocumentID become the menu and entry that MenuMdi opens.
            .MenuID = dgvView.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvView.GetRowCellValue(e.RowHandle, "DocumentID")
        End With

        AP.AP_Menu.MenuMdi(_ClsMenu)
    End Sub

#End Region

#Region "1.Print"

    Private Sub Print(_iReturn As Byte)
        ' If any list control's DataSave returns False, Print stops before ParaFR is changed or
        ' the procedure runs.
        If AP_Branch1.DataSave() = False Then Return
        If AP_AcctListed1.DataSave() = False Then Return
        If AP_StoreListed1.DataSave() = False Then Return
        If AP_ItemGrpListed1.DataSave() = False Then Return
        If AP_ItemListed1.DataSave() = False Then Return

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID

            .iReport = AP_Option2Chk1.ValueGrp
            .iFilter = AP_Option31.Value
            ' Joins the menu ID, report option and filter option. For example, menu "M" with
            ' iReport 1 and iFilter 2 gives "M.12".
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
            ' IsReturn is True only for grid output (mode 2).
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn

            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        ' If RunSP fails, nothing is shown and the previous grid contents stay.
        If RunSP() = False Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()

            Case 3
                Dim _ClsPivot As New FR.FR_clsPivot
                With _ClsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot queries a table named from JS_OutputName, the same value RunSP
                    ' passes to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmpItemLedger1]"
                End With

                FR.MenuFR.PivotShow(_ClsPivot)

            Case Else
                FR.MenuFR.ReportShow(_ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure yields a non-Nothing table. On an exception it shows
    ''' the message and returns False.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim _Return As Boolean = False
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
                ' DataList is replaced on every call, even when the call returns Nothing.
                DataList = .ReturnDataTable
            End With

            If DataList Is Nothing = False Then _Return = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return _Return
    End Function

#End Region

End Class
