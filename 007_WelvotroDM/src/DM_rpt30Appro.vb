' A debt report form that collects branch, account, object-group, object and period filters, runs
' the DM_rpt30Appro stored procedure, and shows the table it fills as a banded grid, a printed
' report or a pivot view. Each print-bar button calls Print with a mode (1 report, 2 grid, 3
' pivot). Print fills ParaFR, then calls RunSP, then LoadData, in that order. ParaFR is shared
' state: Me_Load reads its SessionID, Print overwrites its filters, and a double-click on a grid
' row overwrites its account, object and entry before a ledger opens.
Option Compare Text

Imports DevExpress.Data
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DM_rpt30Appro
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
#Region ""
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim bl As New JS_BandLayout
        With bl
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the band layout created none;
            ' otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub LoadData()
        Dim svr As SqlSvr = JS_SVR
        With svr
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            ' The name is bracketed with any "]" doubled, so an output name "ab]c" gives
            ' [zab]]c_DM_tmp30Appro1]. It must name the same table the procedure writes for
            ' @OutputName.
            .SqlText = "SELECT * FROM [z" + Replace(JS_OutputName, "]", "]]") + "_DM_tmp30Appro1] 
                ORDER BY AccountID, ObjectID, DueDate, DebtDate, RefID"
            DataDetail = .ReturnDataTable()
        End With
        dgcGrid.DataSource = DataDetail
        dgcGrid.ForceInitialize()
        dgbGrid.ExpandAllGroups()

        ' The filter panel auto-hides only when rows came back, so an empty result leaves the
        ' filters open for another try.
        If dgbGrid.RowCount <= 0 Then Exit Sub
        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' If any of these three controls fails its DataSave, Print stops before ParaFR is changed
        ' or the procedure runs.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_ObjectListed1.DataSave() Then Exit Sub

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
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is true only in grid mode; iReturn keeps the raw mode for the report code.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value()
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected +
                AP_ObjectListed1.TextSelected
        End With

        ' If RunSP returns False, Print stops here, so nothing is reloaded and no report, grid
        ' page or pivot is shown.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        LoadData()

        Select Case _iReturn
            Case 2
                tabGrid.SelectedTabPage = pageGrid
            Case 3
                Dim pivotGrid As New FR.FR_clsPivot
                With pivotGrid
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" + Replace(JS_OutputName, "]", "]]") + "_DM_tmp30Appro1]"
                End With
                FR.FR_MenuFR.PivotShow(pivotGrid)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the ParaFR filters and the output name to the procedure and returns ExecNonTrans's
    ''' result. Only Date2 of the period is passed.
    ''' </summary>
    Public Function RunSP() As Boolean
        Try
            Dim svr As SqlSvr = JS_SVR
            With svr
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rpt30Appro"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@OutputName", JS_OutputName)
                Return .ExecNonTrans()
            End With
        Catch ex As Exception
            ' Every exception is shown to the user and reported as False.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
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
            ' This filter string is passed to the account list to restrict which accounts can be
            ' chosen.
            .Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount=3))"
        End With

        With AP_ObjGrpList.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLOG"
            .FilterID = "CLOG"
        End With

        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
        End With
        AP_PeriodDate1.DataLoad()
        ' This runs after DataLoad, so the end date always starts as today whatever DataLoad set.
        AP_PeriodDate1.Date2 = Today()
        IniGrid()

        ' The print-bar handlers are attached only once loading and grid setup are done.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object,
        ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks (Clicks of 2 or more) on data rows go on; group rows have negative
        ' handles.
        If e.Clicks <= 1 Or e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "AccountID", "ObjectID"
                With ParaFR
                    .iReturn = 2
                    ' EntryID is cleared so that an entry chosen by an earlier RefID click does
                    ' not carry into this ledger.
                    .EntryID = ""
                    .ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                    .AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                End With
                DM_Print.DM_APLedger(ParaFR)
            Case "RefID"
                With ParaFR
                    .iReturn = 2
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                    ' The account and object are set to "%" instead of the row's values, so the
                    ' debt ledger is chosen by the entry alone.
                    .ObjectID = "%"
                    .AccountID = "%"

                End With

                DM_Print.DM_APDebtLedger(ParaFR)
            Case Else

        End Select
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' This switch uses the column's Name, not its FieldName.
        Select Case e.Column.Name
            Case "DueDate"
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' DateDiff is negative only when the due date is before today. A due date of
                ' yesterday gives -1 and is painted tomato; a due date of today gives 0 and is
                ' left as it is.
                If DateDiff(DateInterval.Day, Today(), CDate(row("DueDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If

        End Select
    End Sub

End Class
