' Runs the QC error report and shows it as a print report, a grid or a pivot. On load, six pickers
' get the session, the menu and their list codes, the period control loads, and the grid layout is
' applied. Each print-bar button calls Print with a mode: 1 for print, 2 for grid, 3 for pivot.
' Print checks three pickers, copies all selections into ParaFR, and calls RunSP, which reads
' ParaFR and fills DataList. So ParaFR must be filled before RunSP runs.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports Welvotro.FR

Public Class QC_rptError
    ''' <summary>
    ''' Holds the stored procedure's result. Print replaces it on every run, and it is bound to the
    ''' grid only in mode 2.
    ''' </summary>
    Dim DataList As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        With AP_Object.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "((IsLocked=0) AND (IsDepartment=1))"
        End With
        With AP_Staff.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLOS"
            .FilterID = "CLO"
            .Except = "(IsLocked=0) AND (IsEmployee=1)"
        End With
        With AP_SOList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = ""
        End With
        With AP_MPList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
            .Except = ""
        End With
        With AP_Item.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            .Except = "(IsLocked=0)"
        End With
        AP_PeriodDate1.DataLoad()
        ' Called after the pickers are set up, so the saved layout for this menu's grid is applied
        ' before any data arrives.
        GridView()
    End Sub

    Private Sub GridView()
        Dim NewGrid As New JS_GridLayout
        With NewGrid
            .GridID = MenuAllow.MenuID
            .GridView = dgvView
            .GridLayout()
        End With
        With dgvView
            ' Columns are auto-created only when the restored layout brought none. A saved layout
            ' keeps its own columns, and a first run builds them from the data source.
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
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub
        End If
    End Sub

    Private Sub Print(_iReturn As Byte)
        ' These three pickers are checked in order, and the first one whose DataSave returns False
        ' stops the run before ParaFR is changed.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_Staff.DataSave() = False Then Exit Sub
        If AP_Object.DataSave() = False Then Exit Sub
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
            ' Only grid mode sets IsReturn, which goes to the procedure as @IsReturn. For example,
            ' Print(3) gives IsReturn False and iReturn 3.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            ' Joins the selected text of all six pickers in this fixed order into one string.
            .OptionText = AP_Branch1.TextSelected & AP_Object.TextSelected & AP_Staff.TextSelected & AP_SOList.TextSelected & AP_MPList.TextSelected & AP_Item.TextSelected
        End With
        DataList = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                dgvControl.DataSource = DataList
                dgvView.ExpandAllGroups()
            Case 3
                Dim PivotPara As New FR_clsPivot
                With PivotPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form's Name. For example, "QC_frmError"
                    ' becomes "QC_rptError", and a name without "_frm" passes unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table named from JS_OutputName, the same value sent as
                    ' @OutputName. An output name "A" gives [zA_QC_tmpError2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_QC_tmpError2]"
                End With
                MenuFR.PivotShow(PivotPara)
            ' Covers mode 1 and any other value, and sends ParaFR to the report viewer.
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown in a message and gives False, so Print stops. An empty but
    ''' non-Nothing table still counts as success.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim Rtn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "QC_rptError"
                ' Clears the parameters so that any left from an earlier command on JS_SVR are not
                ' sent with this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' The staff picker's text travels as EntryID and the MP picker's text as POID, so
                ' these fields map to @StaffID and @MPID.
                .SqlParaAdd("@StaffID", ParaFR.EntryID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.POID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' A result that is not Nothing counts as success, even when it has no rows.
            If DataList Is Nothing = False Then Rtn = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
        Return Rtn
    End Function
End Class
