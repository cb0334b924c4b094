' Collects period, branch, account, store, item group and item filters into the shared ParaFR
' object. It runs the IM_rpt25Cycle stored procedure and shows the result as a report, an in-form
' grid or a pivot, depending on which print-bar button was clicked. Me_Load sets up the pickers
' and attaches the bar handlers. ClickPrint, ClickGrid and ClickPivot pass modes 1, 2 and 3 into
' Print, which fills ParaFR, calls RunSP to load DataDetail, and then dispatches. A multi-click on
' a grid row reuses ParaFR to open a card or ledger for that row's item.
Imports Libs = Welvotro.Libs
Imports VB = Microsoft.VisualBasic
Imports FR = Welvotro.FR
Imports AP = Welvotro.AP
Imports SV = Welvotro.SVR
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_rpt25Cycle
    Inherits Libs.JS_Form
#Region "Declare"
    ''' <summary>
    ''' Holds the rows returned by RunSP; only the grid mode in Print binds it, while the pivot
    ''' reads its own query instead.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' Public so the caller can supply values before load; SessionID is only read in this form,
    ''' never assigned, yet Me_Load and RunSP both depend on it.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR
#End Region
#Region "Load Form"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oGridLayout As Libs.JS_BandLayout = New Libs.JS_BandLayout
        With oGridLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        dgbGrid.OptionsBehavior.AutoPopulateColumns = VB.IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' The pickers are saved in order and the first failure aborts before ParaFR or DataDetail
        ' is changed.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_StoreListed1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        'Paras FR
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = optUm.ValueGrp
            ' For example, with optUm at its default group 3, a menu ID of M gives the report ID
            ' M.3.
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .StoreID = AP_StoreListed1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            ' The percent sign acts as the match-all value, the same value ClickBef treats as
            ' "nothing chosen".
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid mode sets IsReturn, and RunSP passes it to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iFilter = AP_Option21.Value

            ' The selection texts are joined with no separator, in the same order as the pickers
            ' are saved above.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        'Data
        DataDetail = New DataTable
        ' When RunSP fails, the error has already been shown and nothing is displayed.
        If RunSP() = False Then Exit Sub
        'Print
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()

                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The replacement ignores case and covers every occurrence, so a form named
                    ' IM_frmX gives the pivot file IM_rptX.
                    .PivotFile = VB.Replace(Me.Name, "_frm", "_rpt", 1, -1, CompareMethod.Text)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName that RunSP passes as
                    ' @OutputName, so the pivot reads output tied to that name.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & "_IM_tmp25Cycle2]"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns False on any exception, which is shown in a message box, or on a null table. An
    ''' empty table still returns True.
    ''' </summary>
    Public Function RunSP() As Boolean
        'Run
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt25Cycle"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@BranchID", ParaFR.BranchID)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)

                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                ' The second option control's value reaches the procedure under the name @iCycle.
                .SqlParaAdd("@iCycle", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If (Not DataDetail Is Nothing) Then Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region
#Region "Where name"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Init Listed
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
            .IsBranch = False
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Restricts the account list to rows matching this filter expression.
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

        'Init Date
        AP_PeriodDate1.DataLoad()
        ' Group 3 is the default; when iSPC is positive, the checkbox is forced on and locked, so
        ' row clicks always open IM_Card.
        optUm.ValueGrp = 3
        If MenuAllow.iSPC > 0 Then
            optUm.IsChecked = True
            optUm.EnabledChk = False
        End If
        'Init Grid
        IniGrid()
        'Init Bar
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' Denies the run only when item group, item and store are all left at the wildcard; any
        ' one narrowed value lets it through.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") Then
            Dim ErrorMsg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(ErrorMsg)
            AP_ItemListed1.IsErrorValidate(ErrorMsg)
            AP_StoreListed1.IsErrorValidate(ErrorMsg)
            ' The Deny tag on the sender is this handler's only output for blocking the action.
            sender.Tag = "Deny"
            Return
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    Private Sub optUm_ValueChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles optUm.ValueChanged
        ' Option 2 forces the checkbox on, but the checkbox is not locked as it is in Me_Load.
        If optUm.ValueOpt = 2 Then optUm.IsChecked = True
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Ignores single clicks and negative row handles, so only repeated clicks on data rows
        ' open a detail.
        If e.Clicks <= 1 OrElse e.RowHandle < 0 Then Exit Sub
        ' These writes change the shared ParaFR, but the next Print reassigns ItemID from the item
        ' picker, so they do not leak into later reports.
        ParaFR.iReturn = 2
        ParaFR.ItemID = dgbGrid.GetRowCellValue(e.RowHandle, "ItemID")
        If optUm.IsChecked Then
            Call IM_Print.IM_Card(ParaFR)
        Else
            Call IM_Print.IM_Ledger(ParaFR)
        End If
    End Sub
#End Region
End Class
