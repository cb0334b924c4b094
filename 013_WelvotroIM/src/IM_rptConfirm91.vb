' Builds a filtered inventory report screen. On load it sets up five list pickers with the
' session, menu and a list code, loads the period picker and grid layout, and sets the
' report-option control. Each print-bar button calls Print with a mode number. Print stops unless
' every picker's DataSave succeeds, copies the filters into ParaFR, runs the stored procedure
' through RunSP, then binds the grid (2), opens a pivot (3) or shows the report (any other value).
' ParaFR is shared state, so the grid's double-click handler reuses whatever the last Print left
' in it.
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports System.Data.SqlClient
Public Class IM_rptConfirm91
    ''' <summary>
    ''' Holds the table returned by the last successful RunSP; grid mode binds it directly as the
    ''' data source.
    ''' </summary>
    Private Property DataList As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR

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
            ' Only the account picker gets an Except expression, leaving out entries where
            ' IsParent=0 and iAccount=5.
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

        ' ValueGrp 3 is the starting report variant, which Print later copies into iReport and
        ' ReportID.
        AP_Option2Chk1.ValueGrp = 3

        ' When the menu's iSPC is positive, the checkbox is forced on and locked so the user
        ' cannot clear it.
        If MenuAllow.iSPC > 0 Then
            AP_Option2Chk1.IsChecked = True
            AP_Option2Chk1.EnabledChk = False
        End If

    End Sub

    Private Sub GridView()
        Dim _Layout As New Libs.JS_GridLayout

        With _Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            ' Columns are auto-created only when the saved layout supplied none, so a stored
            ' layout keeps its own columns.
            dgvView.OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

#Region "JS_PrintBar1"

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick

        ' Only double-clicks or more on data rows go on; negative handles are group or header
        ' rows.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Return

        ' Overwrites iReturn and the ItemID filter left by the last Print with the clicked row's
        ' item before IM_Confirm receives the shared ParaFR.
        ParaFR.iReturn = 2
        ParaFR.ItemID = dgvView.GetRowCellValue(e.RowHandle, "ItemID")

        Call IM_Print.IM_Confirm(ParaFR)

    End Sub

    Private Sub AP_Option2Chk1_ValueChanged(Sender As Object, e As EventArgs) Handles AP_Option2Chk1.ValueChanged
        ' Choosing option 2 forces the checkbox on; switching to another option leaves the
        ' checkbox as it was.
        If AP_Option2Chk1.ValueOpt = 2 Then AP_Option2Chk1.IsChecked = True
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 1 shows the print report, 2 fills the grid, 3 opens the pivot.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Pickers are saved in order, and the first failure cancels before ParaFR is changed.
        If Not AP_Branch1.DataSave() Then Return
        If Not AP_AcctListed1.DataSave() Then Return
        If Not AP_StoreListed1.DataSave() Then Return
        If Not AP_ItemGrpListed1.DataSave() Then Return
        If Not AP_ItemListed1.DataSave() Then Return

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option2Chk1.ValueGrp
            ' Joins menu and variant, e.g. menu "X" with ValueGrp 3 gives ReportID "X.3".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = AP_Option2Chk1.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode; RunSP passes it to the procedure as @IsReturn.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' Each picker's selected text is joined with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected &
                          AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        If Not RunSP() Then Return

        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                ' Expands grouped rows so all detail rows show right after binding.
                dgvView.ExpandAllGroups()

            Case 3
                Dim _Pivot As New FR.FR_clsPivot

                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Name
                    ' _ParaFR is the property's backing field, the same object as ParaFR.
                    .Date1 = _ParaFR.Date1
                    .Date2 = _ParaFR.Date2
                    ' The pivot queries a table whose name includes JS_OutputName, the same value
                    ' RunSP passes as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_IM_tmpConfirm912]"
                End With

                FR.MenuFR.PivotShow(_Pivot)

            Case Else
                FR.MenuFR.ReportShow(ParaFR)

        End Select

    End Sub

    ''' <summary>
    ''' Any exception shows its message and leaves the result False, so Print returns without
    ''' showing anything.
    ''' </summary>
    Private Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rptConfirm91"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName) 'Cho chay liên tục được
                DataList = .ReturnDataTable()
            End With


            ' Success needs only a non-Nothing table, so an empty result still goes on to be
            ' shown.
            If Not DataList Is Nothing Then RunSP = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function

#End Region

End Class
