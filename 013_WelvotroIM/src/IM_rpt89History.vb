' Lets the user pick a period, branch and account, store, item-group and item filters, then runs
' the IM_rpt89History stored procedure and shows the result as a printed report, a grid or a
' pivot, depending on the print-bar button. Load sets up the filter lists, the grid layout and the
' print-bar handlers. ClickBef can veto a run before Print fills the shared ParaFR, and RunSP then
' reads ParaFR into DataDetail. In grid mode, double-clicking a row reuses the same ParaFR to open
' a card or ledger for that item.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.AP
Public Class IM_rpt89History
#Region "Member  Variables"
    ''' <summary>
    ''' Holds the last procedure result; Print replaces it before each run, and only grid mode binds
    ''' it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared state: Print fills it, RunSP reads it, and the row double-click overwrites iReturn
    ''' and ItemID before passing it on.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region "Method Grid"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        '//Khai Báo Layout mục Detail và Dock Detail vào Form
        Dim ig As New JS_BandLayout
        With ig
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        ig = Nothing
        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none, which
            ' is why HideCost runs again after the grid is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        HideCost()
    End Sub
    ''' <summary>
    ''' Quantity-only mode hides the cost columns once the grid has them: the saved layout's at load,
    ''' else those that the first grid run's data brings.
    ''' </summary>
    Private Sub HideCost()
        With dgbGrid
            ' The column-count check skips hiding until columns exist; the four cost names must
            ' then be present among the columns.
            If AP_Shared.DefaultIM.IsOnlyQty AndAlso .Columns.Count > 0 Then
                .Columns("CostAmt").Visible = False
                .Columns("CostUM1").Visible = False
                .Columns("CostUM2").Visible = False
                .Columns("CostUM3").Visible = False
            End If
        End With
    End Sub
#End Region

#Region "Method Print"
    Private Sub Print(ByVal iReturn As Byte)
        ' Any list control that fails to save its selection aborts the run before ParaFR is
        ' changed.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .iReport = optQty.Value
            ' Combines the menu ID and the report option, so option 2 on menu "X" gives "X.2".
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
            ' True only for option 1, and it is sent to the procedure as @IsQty.
            .IsChecked = IIf(.iReport = 1, True, False)
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sets this, telling the procedure the run is for the grid.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & _
                                AP_AcctListed1.TextSelected & _
                                AP_StoreListed1.TextSelected & _
                                AP_ItemGrpListed1.TextSelected & _
                                AP_ItemListed1.TextSelected
        End With
        DataDetail = New DataTable
        ' The procedure runs in all three modes; if it fails, nothing is shown.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2 '----------------> Grid
                dgcGrid.DataSource = DataDetail
                HideCost()
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters in view.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3 '----------------> Pivot
                Dim ipvt As New FR_clsPivot
                With ipvt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named "IM_frm89History" would give the pivot file "IM_rpt89History".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads a table whose name includes JS_OutputName, the same value RunSP passes
                    ' as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp89History]"
                End With
                FR_MenuFR.PivotShow(ipvt)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

    Public Function RunSP() As Boolean
        ' Stays False if the call throws, in which case the message box is the only feedback, or
        ' if no table is returned.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt89History"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsQty", ParaFR.IsChecked)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                'Goi chay thu tuc
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//Khai báo chuỗi điều kiện kết nối Listed
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLA"
            .FilterID = "CLA"
            .Except = "((IsParent=0) AND (iAccount=5))"
        End With
        With AP_StoreListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLS"
            .FilterID = "CLS"
        End With
        With AP_ItemGrpListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIG"
            .FilterID = "CLIG"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With
        
        IniGrid()
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad, so the end date always starts at the current date whatever DataLoad
        ' chose.
        AP_PeriodDate1.Date2 = JS_CurrentDate
        ' Quantity-only mode forces option 1 and locks it, matching the cost columns that HideCost
        ' hides.
        If AP_Shared.DefaultIM.IsOnlyQty Then '//chi quan tri
            optQty.Value = 1
            optQty.Enabled = False
        End If
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#Region "Method Events"
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        ' Equals compares exactly, so only a literal "%" in all four filters counts as unfiltered;
        ' the branch is not checked.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso _
           AP_StoreListed1.Text.Equals("%") AndAlso AP_AcctListed1.Text.Equals("%") Then
            Dim sMsg As String = Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(sMsg)
            AP_ItemListed1.IsErrorValidate(sMsg)
            AP_StoreListed1.IsErrorValidate(sMsg)
            AP_AcctListed1.IsErrorValidate(sMsg)
            ' A "Deny" tag on the sender is the print bar's signal to cancel the click.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
   
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A non-negative handle limits the double-click to data rows, excluding group rows.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ParaFR.iReturn = 2
            ' The other filters keep the values from the last Print; only the item is replaced by
            ' the clicked row's ItemID.
            ParaFR.ItemID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ItemID"))
            If Me.optQty.Value = 1 Then
                IM_Print.IM_Card(ParaFR)
            Else
                IM_Print.IM_Ledger(ParaFR)
            End If
        End If
    End Sub
#End Region
End Class
