' Runs a QC item report: on load it points six lookup pickers at the current session and menu,
' loads the period picker and restores the grid layout. Each toolbar button calls Print with a
' mode (1 report, 2 grid, 3 pivot). Print checks three pickers, copies every selection into
' ParaFR, runs the stored procedure through RunSP, then sends the result to the grid, a pivot
' window or the report viewer. RunSP reads its parameters from ParaFR, so it must run after Print
' has filled it.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository

Public Class QC_rptItem
    ''' <summary>
    ''' A new table is made on every Print; it holds RunSP's result and is bound to the grid only in
    ''' mode 2.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' SessionID must already be set when the form loads, because Me_Load copies it into every
    ''' picker.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

#Region " Form Load "

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_Object
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsLocked=0) AND (IsDepartment=1))"
        End With

        With AP_Staff
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' The staff picker has its own list ID but shares the object picker's filter ID; only
            ' its Except expression differs.
            .Listed.ListID = "CLOS"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsLocked=0) AND (IsEmployee=1)"
        End With

        With AP_SOList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With

        With AP_MPList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
            .Listed.Except = ""
        End With

        With AP_Item
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0)"
        End With

        AP_PeriodDate1.DataLoad()
        GridView()


    End Sub

#End Region

#Region " Grid View "

    Private Sub GridView()
        Dim l As New JS_GridLayout
        With l
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With

        With dgvView
            ' Columns are generated from the data only when the restored layout left the view
            ' empty, so a saved layout keeps its own columns after DataList is bound.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgvView.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

#End Region

#Region " Toolbar Clicks "

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

#End Region

#Region " Grid Clicks "

    Private Sub dgvView_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvView.RowCellClick
        ' Double-clicks on rows with negative handles, such as group rows, return early; other
        ' rows have no action here.
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Return
        End If
    End Sub


#End Region

#Region " Print "

    Private Sub Print(ByVal _iReturn As Byte)
        ' Only these three pickers are checked; if any DataSave returns False, Print stops before
        ' ParaFR or DataList change.
        If Not AP_Branch1.DataSave Then Return
        If Not AP_Staff.DataSave Then Return
        If Not AP_Object.DataSave Then Return
        With ParaFR
            .ModuleID = "QC"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_Object.Text
            .EntryID = AP_Staff.Text
            .SOID = AP_SOList.Text
            .POID = AP_MPList.Text
            .ItemID = AP_Item.Text

            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for mode 2, so Print(3) sends @IsReturn False with iReturn 3.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            ' The six pickers' selections are joined in a fixed order into one description string.
            .OptionText = AP_Branch1.TextSelected & AP_Object.TextSelected & AP_Staff.TextSelected & AP_SOList.TextSelected & AP_MPList.TextSelected & AP_Item.TextSelected
        End With

        DataList = New DataTable
        If Not RunSP() Then Return
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()

            Case 3
                Dim _Pivot As New FR.FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, so a form named "ABC_frm" uses
                    ' "ABC_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named from the same OutputName passed to the
                    ' procedure, not DataList. It depends on the procedure having filled that
                    ' table.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_QC_tmpItem2]"
                End With
                FR.MenuFR.PivotShow(_Pivot)

            Case Else
                ' Mode 1 and any other value not handled above open the report viewer with the
                ' filled ParaFR.
                FR.MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Private Function RunSP() As Boolean
        Dim l_Return As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "QC_rptItem"
                ' JS_SVR is shared, so parameters from an earlier command are cleared before these
                ' are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' The staff selection, stored in EntryID, goes to @StaffID, and POID goes to
                ' @MPID.
                .SqlParaAdd("@StaffID", ParaFR.EntryID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.POID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataList = .ReturnDataTable
            End With
            ' Any exception or a Nothing result leaves this False, so Print shows no output.
            If DataList IsNot Nothing Then l_Return = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text)
        End Try
        Return l_Return
    End Function

#End Region

End Class
