' Builds a receivables-by-due-date report form: the user picks branch, accounts, object group,
' objects, an as-of date and a day threshold, and the stored procedure DM_rptDebtDue returns the
' rows. The print bar's Print, Grid and Pivot buttons all call Print, which fills the shared
' ParaFR from the pickers, runs RunSP into DataDetail, then binds the grid, opens a pivot over a
' per-output table, or shows a report. Load must run first: it configures the pickers and builds
' the banded grid. Double-clicking a grid row opens ledger drilldowns that reuse ParaFR, and past
' due dates are painted red.
Option Compare Text
Imports Welvotro.Libs
Public Class DM_rptARDue
    ''' <summary>
    ''' Holds the table from the last RunSP call; Print resets it before each run, and the grid
    ''' binds directly to it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the row drilldown. The drilldown overwrites ObjectID, AccountID
    ''' and EntryID, and the next Print sets ObjectID and AccountID again from the pickers.
    ''' </summary>
    Public Property ParaFR() As New JS_ParaFR

#Region "Grid"
    Private Sub Grid()
        With Me.dgcGrid
            .Dock = DockStyle.Fill
        End With
        Dim cLayout As New JS_BandLayout
        With cLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With Me.dgbGrid
            ' Columns are auto-populated only when the saved layout for this menu defined none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look columns up by field name, so they are built only when the layout
        ' already supplied columns.
        If Me.dgbGrid.Columns.Count <= 0 Then Exit Sub
        'Thanh toán
        Dim bndH_Player As New JS_HeaderBand() With {.Caption = "Hạn thanh toán", .VisibleIndex = 2}
        bndH_Player.Columns.Add(dgbGrid.Columns("DueDate"))
        bndH_Player.Columns.Add(dgbGrid.Columns("AgedDay"))
        bndH_Player.Columns.Add(dgbGrid.Columns("DueDay"))
        'Tiền hạch toán
        Dim bndHoaDonA As New JS_HeaderBand() With {.Caption = "Tiền hạch toán", .VisibleIndex = 3}
        ' The three Base* amount columns sit in a child band under the accounting-amount band,
        ' giving a two-level header.
        Dim bndType As New JS_HeaderBand() With {.Caption = "Phân loại", .VisibleIndex = 0}
        bndType.Columns.Add(dgbGrid.Columns("BaseDue"))
        bndType.Columns.Add(dgbGrid.Columns("BaseOver"))
        bndType.Columns.Add(dgbGrid.Columns("BaseA"))
        bndHoaDonA.Children.Add(bndType)
        'Tiền ngoại tệ
        Dim bndTienNT As New JS_HeaderBand() With {.Caption = "Tiền nguyên tệ", .VisibleIndex = 4}
        Dim bndNguyenTe As New JS_HeaderBand() With {.Caption = "Nguyên tệ", .VisibleIndex = 0}
        bndNguyenTe.Columns.Add(dgbGrid.Columns("OrglID"))
        bndNguyenTe.Columns.Add(dgbGrid.Columns("OrglRate"))
        Dim bndTypeNT As New JS_HeaderBand() With {.Caption = "Phân loại", .VisibleIndex = 1}
        bndTypeNT.Columns.Add(dgbGrid.Columns("OrglDue"))
        bndTypeNT.Columns.Add(dgbGrid.Columns("OrglOver"))
        bndTypeNT.Columns.Add(dgbGrid.Columns("OrglA"))
        bndTienNT.Children.Add(bndNguyenTe)
        bndTienNT.Children.Add(bndTypeNT)
        'Thông tin hóa đơn
        Dim bndHoaDon As New JS_HeaderBand() With {.Caption = "Thông tin hóa đơn", .VisibleIndex = 5}
        bndHoaDon.Columns.Add(dgbGrid.Columns("InvDate"))
        bndHoaDon.Columns.Add(dgbGrid.Columns("InvNo"))
        bndHoaDon.Columns.Add(dgbGrid.Columns("InvRemark"))
        'Thông tin khác
        Dim bndOtherInfo As New JS_HeaderBand() With {.Caption = "Thông tin khác", .VisibleIndex = 6}
        bndOtherInfo.Columns.Add(dgbGrid.Columns("StaffID"))
        bndOtherInfo.Columns.Add(dgbGrid.Columns("ObjectName1"))


        ' Blanks the captions of the first two bands from the layout, so the layout must have
        ' produced at least two bands.
        Me.dgbGrid.Bands(0).Caption = ""
        Me.dgbGrid.Bands(1).Caption = ""
        ' New bands are appended after the existing ones; their VisibleIndex values set their
        ' order.
        Me.dgbGrid.Bands.Add(bndH_Player)
        Me.dgbGrid.Bands.Add(bndHoaDonA)
        Me.dgbGrid.Bands.Add(bndTienNT)
        Me.dgbGrid.Bands.Add(bndHoaDon)
        Me.dgbGrid.Bands.Add(bndOtherInfo)

    End Sub
#End Region
#Region "Print"
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must succeed, otherwise no parameters are set and nothing runs.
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
            ' True only for grid output; it reaches the procedure as @IsReturn.
            .IsReturn = _iReturn = FR_Return._Grid
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            ' The day threshold from nudDue reaches the procedure as @iDue.
            .iReport = nudDue.Value
            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + AP_ObjectListed1.TextSelected
        End With
        ' If RunSP fails, DataDetail remains this empty table and Print stops before any output.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case FR_Return._Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' With rows, the filter panel auto-hides to free space; with none, it stays open
                ' so the filters can be changed.
                If dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Case FR_Return._Pivot
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name, e.g. "Abc_frmDue" becomes
                    ' "Abc_rptDue"; a name without "_frm" is left unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName sent to the procedure as
                    ' @OutputName, which ties the pivot to this run's output.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_DM_tmpDebtDue2]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region "RunSP"
    ''' <summary>
    ''' Any exception is shown to the user and gives False; an empty table still gives True.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim _Ok As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtDue"
                ' JS_SVR is a common object, so parameters from earlier calls are cleared before
                ' this call's parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent; Date1 and PeriodID go to the pivot and the report but not to
                ' the procedure.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iDue", ParaFR.iReport)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", "1%")
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            ' A Nothing result gives False even without an exception.
            If DataDetail IsNot Nothing Then _Ok = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Ok
    End Function
#End Region

#Region "Sub Events"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With Me.AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Limits the account picker to unlocked, non-parent accounts with iAccount=3 whose
            ' first character compares as text at or below '2'.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount=3))"
        End With
        With Me.AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With
        With Me.AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With
        ' DataLoad runs first so that its default end date is then replaced by the current date.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = JS_Common.JS_CurrentDate
        ' The default threshold is 10 days.
        nudDue.Value = 10
        Call Grid()
        ' Handlers are attached only after Grid has built the bands, so no output can run against
        ' an unbuilt grid.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(FR_Return._Print)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(FR_Return._Grid)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(FR_Return._Pivot)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to a double click on a data row; negative handles such as group rows are
        ' ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
                Select Case e.Column.FieldName
                    Case "AccountID", "ObjectID"
                        ' Clicking an account or object cell opens the AR ledger for that row's
                        ' object and account with no entry filter.
                        ParaFR.iReturn = FR_Return._Grid : ParaFR.EntryID = ""
                        ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                        DM_Print.DM_ARLedger(ParaFR)
                    Case "RefID"
                        ParaFR.iReturn = FR_Return._Grid : ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                        ' "%" is passed for object and account, so the debt ledger is narrowed by
                        ' the clicked RefID alone.
                        ParaFR.ObjectID = "%" : ParaFR.AccountID = "%"
                        DM_Print.DM_ARDebtLedger(ParaFR)
                    Case Else

                End Select
            End If
        End If
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Matches on the column's Name, not its FieldName, so this applies only to the column
        ' whose Name is "DueDate".
        Select Case e.Column.Name
            Case "DueDate"
                Dim r As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' DateDiff is negative when the due date is before today: a date three days ago
                ' gives -3 and is painted, while today gives 0 and is not. The comparison uses the
                ' system date, not the report's Date2.
                If DateDiff(DateInterval.Day, Today, CDate(r.Item("DueDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region
End Class
