' A filter form that runs the DM_rptDebtStaff stored procedure and shows its result as a printed
' report, a grid or a pivot. Its filters are branch, account, object group, object, staff, period
' and aging days. Each print-bar button calls Print with a mode number. Print checks every list
' control, fills the shared ParaFR, and calls RunSP, which stores the returned table in
' DataDetail. Double-clicking grid cells reuses ParaFR to open ledger reports. Option Compare Text
' makes all string comparisons here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraGrid.Views.Grid

Public Class DM_rptAPDebtStaff
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Applies the band layout saved for this menu before deciding whether columns should be
    ''' generated from the data source.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '
        Dim BandLayout As New Libs.JS_BandLayout
        With BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '
        With dgbGrid
            ' Columns are generated automatically only when the saved layout produced none, so a
            ' stored layout is never overwritten by the result set.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbGrid.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' iReturn selects the output: 2 shows the grid, 3 opens a pivot, and 1 or any other value goes
    ''' to the report viewer.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' Each list control's DataSave must succeed, otherwise the method stops before ParaFR is
        ' changed or the procedure runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjGrpList.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        If AP_StaffListed1.DataSave = False Then Exit Sub
        '
        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            '
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            '
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .StaffID = AP_StaffListed1.Text
            '
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is true only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .iReturn = iReturn
            .CanPrt = MenuAllow.IsPrt
            .iReport = nudAged.Value
            '
            .iData = AP_iData1.Value
            .ListID = "3%"
            ' Concatenates the selected-item text of the five list controls in this fixed order.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected & AP_StaffListed1.TextSelected
        End With
        '
        DataDetail = New DataTable
        ' RunSP reports its own exceptions, so a failure ends here after its message.
        If RunSP() = False Then Exit Sub
        '
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                '
                If dgbGrid.RowCount > 0 Then
                    ' The filter panel auto-hides only when rows came back, so an empty result
                    ' leaves the filters visible for another try.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                ' The pivot queries a table whose name contains JS_OutputName, the same value
                ' RunSP passes to the procedure as @OutputName.
                Dim frm As New FR_clsPivot
                With frm
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file is named from the form name, for example "DM_frmX" becomes
                    ' "DM_rptX".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    '
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpDebtStaff2]"
                End With
                FR_MenuFR.PivotShow(frm)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the ParaFR values as parameters and returns True only when a non-Nothing table came
    ''' back. Any exception is shown in a message box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        '
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtStaff"
                .SqlParaClear()
                '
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
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            '
            If DataDetail IsNot Nothing Then
                RunSP = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        '
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Limits the account picker to unlocked, non-parent accounts whose ID starts with '3'
            ' and whose iAccount is 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)='3') AND (iAccount=3))"
        End With
        '
        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With
        '
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With
        '
        With AP_StaffListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOS"
            ' The staff picker uses list "CLOS" but filter "CLO", and it offers employees only.
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
        End With
        '
        AP_PeriodDate1.DataLoad()
        '
        IniGrid()
        '
        nudAged.Value = 30
        '
        If MenuAllow.iSPC = 2 Then
            AP_StaffListed1.Enabled = False
            AP_StaffListed1.Text = JS_LoginID
        End If
        '
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    '
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    '
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Requires a double-click on a data row; negative row handles, such as group rows, are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ' Column FieldName is compared case-insensitively because of Option Compare Text.
            Dim FieldName As String = e.Column.FieldName
            ' An account or object cell opens the ledger for that row's pair with an empty entry.
            ' Print refills both IDs from the controls, so later runs are unaffected.
            If FieldName = "AccountID" OrElse FieldName = "ObjectID" Then
                ParaFR.iReturn = 2
                ParaFR.EntryID = ""
                ParaFR.ObjectID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID"))
                ParaFR.AccountID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "AccountID"))
                DM_Print.DM_APLedger(ParaFR)
            ElseIf FieldName = "RefID" Then
                ParaFR.iReturn = 2
                ParaFR.EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "RefID"))
                ' A RefID cell opens the debt ledger for that entry, with "%" wildcards for object
                ' and account.
                ParaFR.ObjectID = "%"
                ParaFR.AccountID = "%"
                DM_Print.DM_APDebtLedger(ParaFR)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the most recent procedure result; the grid is bound to this table in grid mode.
    ''' </summary>
    Private _DataDetail As New DataTable
    Private Property DataDetail() As DataTable
        Set(ByVal value As DataTable)
            _DataDetail = value
        End Set
        Get
            Return _DataDetail
        End Get
    End Property

    ''' <summary>
    ''' Me_Load copies SessionID from this object into every list control, so a caller replacing
    ''' ParaFR must do so before the form loads.
    ''' </summary>
    Private _ParaFR As New Libs.JS_ParaFR
    Public Property ParaFR() As Libs.JS_ParaFR
        Set(ByVal value As Libs.JS_ParaFR)
            _ParaFR = value
        End Set
        Get
            Return _ParaFR
        End Get
    End Property
End Class
