' Runs a payables due-date query through a stored procedure and shows the result in one of three
' ways: a banded grid, a pivot view or a printed report. Me_Load sets up the filter pickers, the
' period and the default due-day count of 10. It then builds the grid bands and wires the print
' bar buttons to Print with modes 1, 2 and 3. Print fills the shared ParaFR from the pickers, and
' RunSP reads ParaFR to load DataDetail. Double-clicking a grid row reuses ParaFR to open a
' ledger, and past-due DueDate cells are painted red.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP

Public Class DM_rptAPDue
    Inherits Libs.JS_Form
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        '-
        Dim bandLayout As New Libs.JS_BandLayout
        With bandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '-
        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none. The
            ' bands below look up columns by name, so they are built only from saved columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no saved columns the grid stays flat and takes its columns from DataDetail when
        ' Print binds it.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        '-
        Dim gridBand1 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        With gridBand1
            .Caption = "Hạn thanh toán"
            .VisibleIndex = 2
            ' Every column name used in these bands must exist in the saved layout, since the
            ' columns are looked up by name rather than created.
            .Columns.Add(dgbGrid.Columns("DueDate"))
            .Columns.Add(dgbGrid.Columns("AgedDay"))
            .Columns.Add(dgbGrid.Columns("DueDay"))
        End With
        '-
        Dim gridBand2 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        Dim gridBand21 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        With gridBand2
            .Caption = "Tiền hạch toán"
            .VisibleIndex = 3
            .Children.Add(gridBand21)
        End With
        With gridBand21
            .Caption = "Phân loại"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("BaseDue"))
            .Columns.Add(dgbGrid.Columns("BaseOver"))
            .Columns.Add(dgbGrid.Columns("BaseA"))
        End With
        '-
        Dim gridBand3 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        Dim gridBand31 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        Dim gridBand32 As Libs.JS_HeaderBand = New Libs.JS_HeaderBand
        With gridBand3
            .Caption = "Tiền nguyên tệ"
            .VisibleIndex = 4
            .Children.Add(gridBand31)
            .Children.Add(gridBand32)
        End With
        With gridBand31
            .Caption = "Nguyên tệ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("OrglID"))
            .Columns.Add(dgbGrid.Columns("OrglRate"))
        End With
        With gridBand32
            .Caption = "Phân loại"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("OrglDue"))
            .Columns.Add(dgbGrid.Columns("OrglOver"))
            .Columns.Add(dgbGrid.Columns("OrglA"))
        End With
        '-
        Dim gridBand4 As Libs.JS_HeaderBand = New JS_HeaderBand
        With gridBand4
            .Caption = "Thông tin hóa đơn"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("InvDate"))
            .Columns.Add(dgbGrid.Columns("InvNo"))
            .Columns.Add(dgbGrid.Columns("InvRemark"))
        End With
        '-
        Dim gridBand5 As Libs.JS_HeaderBand = New JS_HeaderBand
        With gridBand5
            .Caption = "Thông tin khác"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("StaffID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With
        '-
        dgbGrid.Bands(0).Caption = "" : dgbGrid.Bands(1).Caption = ""
        dgbGrid.Bands.Add(gridBand1)
        dgbGrid.Bands.Add(gridBand2)
        dgbGrid.Bands.Add(gridBand3)
        dgbGrid.Bands.Add(gridBand4)
        dgbGrid.Bands.Add(gridBand5)
    End Sub

    ''' <summary>
    ''' Holds the latest query result. Print replaces it with an empty table before each query.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the double-click handler. Nothing in this form sets SessionID,
    ''' yet Me_Load reads it, so it must be set on ParaFR before the form loads.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

#Region "In"
    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 shows the pivot, and any other value, such
    ''' as 1 from the print button, opens the report. IsReturn is True only for 2.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Stops before touching ParaFR when the branch, account or object picker reports DataSave
        ' as False. The group picker is not checked here.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        '-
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
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt

            ' The due-day count from nudDue travels as iReport and reaches the procedure as @iDue.
            .iReport = nudDue.Value
            .iData = AP_iData1.Value

            ' Joins the three pickers' selected texts with no separator added here.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjectListed1.TextSelected
        End With
        '- Truy vấn
        DataDetail = New DataTable
        ' RunSP catches every error, shows its message and returns False, so a failed query leaves
        ' the screen unchanged.
        If RunSP() = False Then Exit Sub
        '- Hiển thị kết quả
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                If dgbGrid.RowCount > 0 Then
                    ' With rows, the filter panel auto-hides to make room. With an empty result it
                    ' stays visible so the filters can be changed.
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3
                Dim clsPivot1 As New FR_clsPivot
                With clsPivot1
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name. For the name DM_rptAPDue nothing
                    ' matches, so the file name is unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the output name. For example, an output name of
                    ' ABC gives [zABC_DM_tmpDebtDue2]. RunSP sends the same output name to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpDebtDue2]"
                End With
                FR_MenuFR.PivotShow(clsPivot1)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Every parameter comes from ParaFR, so Print must fill it first. Returns True only when
    ''' ReturnDataTable yields a table, which may still be empty.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtDue"
                ' Clears any parameters left on the shared command object before this call's set
                ' is added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only the end date is sent. Date1 is used by the pivot and the report.
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iDue", ParaFR.iReport)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                ' A fixed value. The account picker set up in Me_Load is likewise limited to
                ' accounts whose ID starts with 3.
                .SqlParaAdd("@ListID", "3%")
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Order matters here: the pickers and the period are set up first, then the grid, and the
    ''' button handlers are attached last, so no click can reach Print before setup is done.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            ' Limits the choices to unlocked, non-parent accounts starting with 3 that have
            ' iAccount = 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)='3') AND (iAccount=3))"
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
        AP_PeriodDate1.DataLoad()
        ' The end date defaults to the current date and is assigned after DataLoad.
        AP_PeriodDate1.Date2 = JS_Common.JS_CurrentDate
        nudDue.Value = 10
        Grid()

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

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click over a data row. Negative handles are group or other special
        ' rows.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
                Select Case e.Column.FieldName
                    Case "AccountID", "ObjectID"
                        ' Opens the ledger for the clicked row's object and account. This
                        ' overwrites ParaFR's filters, but the next Print refills them from the
                        ' pickers.
                        ParaFR.iReturn = 2
                        ParaFR.EntryID = ""
                        ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                        DM_Print.DM_APLedger(ParaFR)
                    ' Opens the ledger for one entry. Object and account become "%" so the entry
                    ' ID alone selects the data.
                    Case "RefID"
                        ParaFR.iReturn = 2
                        ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                        ParaFR.ObjectID = "%"
                        ParaFR.AccountID = "%"
                        DM_Print.DM_APDebtLedger(ParaFR)
                    Case Else

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints the DueDate cell tomato when the due date is before today. For example, a due date of
    ''' yesterday gives a DateDiff of -1 and is painted, while today gives 0 and is not.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Group rows have no DataRow, so they are skipped before GetDataRow is called.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DueDate"
                Dim row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If DateDiff(DateInterval.Day, Today, CType(row("DueDate"), Date)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
