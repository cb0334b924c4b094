' Builds a receivables-by-staff report. Me_Load sets up the five filter pickers, the period
' control and the grid, defaults aging to 30 days, and routes the print bar's three buttons to
' Print with modes 1, 2 and 3. Print checks each picker, copies the control values into the shared
' ParaFR, then calls RunSP, which runs the stored procedure DM_rptDebtStaff and fills DataDetail.
' Mode 2 binds that table to the grid, mode 3 opens a pivot over the procedure's output table, and
' any other mode shows the report. Double-clicking grid cells reuses ParaFR to open ledger
' drill-downs, overwriting its account and object fields until the next Print refills them.
Option Compare Text

Public Class DM_rptARDebtStaff

    ''' <summary>
    ''' Print replaces this with an empty table before each run, and RunSP then overwrites it with
    ''' the procedure's result.
    ''' </summary>
    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Print, RunSP and the drill-down all share this object; Me_Load and RunSP read its SessionID,
    ''' which this class never assigns.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim ObjLayout As New Libs.JS_BandLayout
        With ObjLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the saved layout defined none, so a stored
            ' layout is not replaced by the result set's columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker's DataSave must succeed, and the first one that fails stops Print before any
        ' parameter is filled.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjGrpList.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_StaffListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .StaffID = AP_StaffListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode 2, while iReturn keeps the raw mode (1, 2 or 3).
            .IsReturn = iReturn = 2
            .iReturn = iReturn
            .CanPrt = MenuAllow.IsPrt
            .iReport = nudAged.Value
            .iData = AP_iData1.Value

            .ListID = "1%"
            ' The selected texts are joined in picker order, and no separator is added here.
            .OptionText = AP_Branch1.TextSelected & _
                          AP_AcctListed1.TextSelected & _
                          AP_ObjGrpList.TextSelected & _
                          AP_ObjectListed1.TextSelected & _
                          AP_StaffListed1.TextSelected

        End With

        DataDetail = New DataTable
        ' RunSP shows its own error message, so Print just stops on failure.
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open on an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim objFR As New FR.FR_clsPivot
                With objFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name containing "_frm", such as "DM_frmX", becomes "DM_rptX"; a name
                    ' without it passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table that the procedure wrote under the @OutputName
                    ' prefix, so RunSP must have run earlier in this same call.
                    .PivotStr = "SELECT * FROM [z" & Libs.JS_Common.JS_OutputName & _
                                "_DM_tmpDebtStaff2]"
                End With
                FR.FR_MenuFR.PivotShow(objFR)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns False on any exception or when no table comes back. The exception message is shown
    ''' before Print stops.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtStaff"
                ' Parameters are cleared first because JS_SVR is a shared object that may still
                ' hold another command's parameters.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)
                .SqlParaAdd("@iAged", ParaFR.iReport)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' This parses as (DataDetail Is Nothing) = False, so success means a table object came
            ' back, even one with no rows.
            If DataDetail Is Nothing = False Then RunSP = True
        Catch objErr As Exception
            MsgBox(objErr.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            ' Offers only unlocked leaf accounts whose ID starts with a character up to "2" and
            ' whose iAccount is 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND " & _
                             "(LEFT(AccountID,1)<='2') AND (iAccount=3))"
        End With

        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With

        With AP_StaffListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOS"
            ' This picker uses list "CLOS" but shares filter "CLO" with the object picker, and it
            ' is limited to employees.
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()
        nudAged.Value = 30
        ' When iSPC is 2, the staff filter is locked to the logged-in user, so the report covers
        ' only that user's data.
        If MenuAllow.iSPC = 2 Then
            AP_StaffListed1.Enabled = False
            AP_StaffListed1.Text = Libs.JS_Common.JS_LoginID
        End If

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double clicks go on; e is cast to MouseEventArgs to read the click count.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks <= 1 Then Exit Sub
        ' Negative row handles, which are not data rows, are skipped.
        If CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            ' Opens the AR ledger for the clicked row's account and object, with EntryID cleared.
            Case "AccountID", "ObjectID"
                ParaFR.iReturn = 2
                ParaFR.EntryID = ""
                ParaFR.ObjectID = dgbGrid.GetRowCellValue(CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle, "ObjectID")
                ParaFR.AccountID = dgbGrid.GetRowCellValue(CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle, "AccountID")
                Call DM_Print.DM_ARLedger(ParaFR)
            Case "RefID"
                ParaFR.iReturn = 2
                ' Opens the debt ledger for the clicked entry, with account and object widened to
                ' "%".
                ParaFR.EntryID = dgbGrid.GetRowCellValue(CType(e, DevExpress.XtraGrid.Views.Grid.RowClickEventArgs).RowHandle, "RefID")
                ParaFR.ObjectID = "%"
                ParaFR.AccountID = "%"
                Call DM_Print.DM_ARDebtLedger(ParaFR)
            Case Else
        End Select
    End Sub
End Class
