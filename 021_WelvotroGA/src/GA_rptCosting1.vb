' Runs a costing report filtered by branch, account, project, job and cost code, and shows the
' result as a grid, a pivot or a printed report. All three toolbar buttons go through Print, which
' saves each picker, copies their values into the shared ParaFR object and calls RunSP. RunSP
' sends ParaFR to the GA_rptCosting1 stored procedure and fills DataDetail. Me_Load must set up
' the pickers and the grid and attach the toolbar handlers before any button is used.
' Double-clicking a grid row opens the document that row came from.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Public Class GA_rptCosting1
    ''' <summary>
    ''' Holds the table returned by the last RunSP call. It is replaced on every run, and only grid
    ''' mode binds it to the grid.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        ' Applies the banded layout saved under this menu's ID to the grid view before the view's
        ' own options are set.
        Dim lo As New JS_BandedLayout
        With lo
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        lo = Nothing

        With dgbGrid
            ' Columns are built from the data only when the saved layout added none, so a stored
            ' layout keeps its columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgbGrid
            .BandFixed.Caption = "Tài khoản chi phí"
            .BandScroll.Caption = "Chi tiết chi phí"

            .BestFitColumns()
        End With
    End Sub

#Region "Data"
    ''' <summary>
    ''' ParaFR is shared by Me_Load, Print and RunSP. SessionID is read from it here but never
    ''' assigned in this class.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    Private Sub Print(ByVal _iReturn As Byte)
        ' The pickers are saved in this order, and the first failure ends the request before
        ' ParaFR is changed.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_AcctListed.DataSave() = False Then Exit Sub
        If AP_ProjListed.DataSave() = False Then Exit Sub
        If AP_JobListed.DataSave() = False Then Exit Sub
        If AP_CostListed1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID

            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2

            .AccountID = AP_AcctListed.Text
            .ProjID = AP_ProjListed.Text
            .JobID = AP_JobListed.Text
            .CostID = AP_CostListed1.Text
            .IsBranch = AP_Branch1.IsBranch

            ' Only grid mode sets this flag, which goes to the procedure as @IsReturn. Print(1)
            ' and Print(3) both send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value

            ' The selection texts are joined in picker order, from branch to cost.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed.TextSelected + AP_ProjListed.TextSelected + AP_JobListed.TextSelected + AP_CostListed1.TextSelected
        End With

        ' RunSP runs for every mode. If it fails, the error message is shown and nothing else.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        ' Mode 2 fills the grid and mode 3 opens a pivot. Any other value, such as the 1 sent by
        ' ClickPrint, opens the report viewer with ParaFR.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' When there are rows, the filter panel auto-hides to give the grid room. On an
                ' empty result it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim piv As New FR_clsPivot
                With piv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form's Name. For example, "GA_frmX"
                    ' becomes "GA_rptX", and a Name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so the pivot reads what that run produced.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_GA_tmpCosting2]"
                End With
                MenuFR.PivotShow(piv)

            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Every parameter is read from ParaFR, so ParaFR must be filled first, as Print does. Returns
    ''' True only when a table comes back.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim iReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptCosting1"

                ' JS_SVR is used for other commands too, so earlier parameters are cleared before
                ' these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ProjID", ParaFR.ProjID)
                .SqlParaAdd("@JobID", ParaFR.JobID)
                .SqlParaAdd("@CostID", ParaFR.CostID)

                .SqlParaAdd("@iData", ParaFR.iData)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)

                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' Any exception, or a Nothing result, returns False. Exceptions are reported to the user here.
            If DataDetail IsNot Nothing Then iReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Return iReturn
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' Each picker gets the session, the menu and its own list code. The account picker also gets
    ''' "(IsParent=0)" as its Except expression.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ProjListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
        End With
        With AP_JobListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With
        With AP_CostListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLC"
            .Listed.FilterID = "CLC"
        End With

        AP_PeriodDate1.DataLoad()
        Grid()
        ' The handlers are added once per load, so each button click runs Print a single time.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double-click on a data row opens a document. Group rows have negative handles and
        ' are skipped. The menu comes from the TransID column and the entry from DocumentID.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim mnu As New JS_MenuAllow
                With mnu
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(mnu)
            End If
        End If
    End Sub
#End Region
End Class
