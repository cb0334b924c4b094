' Lets the user pick a branch, receivable accounts, object group, objects and a period, runs the
' stored procedure DM_rptDebtTrial, and shows the result one of three ways: as a banded grid, as a
' pivot, or as a printed report. Load configures the pickers, builds the grid bands and wires the
' print bar. Each print bar button calls Print with a mode number. Print fills ParaFR, which RunSP
' then reads. A double-click in the grid copies row values back into ParaFR and opens a ledger
' report. Option Compare Text makes the string Select Case below case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid.Helpers
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class DM_rptARDebtTrial
    ''' <summary>
    ''' Replaced on every Print and filled by RunSP. The grid is bound to it only in grid mode, so
    ''' pivot and print runs leave the grid showing older data.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared by Print, RunSP and the drill-down handler. SessionID is read in Load and by RunSP
    ''' but never assigned here, so it must be set before the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#Region " -/- ================= GRID ================= -/- "
    ''' <summary>
    ''' The saved layout for this menu ID supplies the columns. The bands below regroup those
    ''' columns by the field names the stored procedure returns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim dgbLayout As New JS_BandLayout : With dgbLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-populate is switched on only when the layout produced no columns, so the grid
            ' builds plain columns from the DataTable at bind time. In that case the early exit
            ' below skips all band setup.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        '---- band ----
        Dim dgbDebA As New JS_HeaderBand : With dgbDebA
            .Caption = "Số dư đầu kỳ"
            ' VisibleIndex 2 to 9 places the new bands after the two layout bands at index 0 and
            ' 1. Each of the three Base bands holds a debit and credit pair: A for opening
            ' balance, B for period movement, C for closing balance.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseDebA"))
            .Columns.Add(dgbGrid.Columns("BaseCrdA"))
        End With
        Dim dgbDebB As New JS_HeaderBand : With dgbDebB
            .Caption = "Phát sinh trong kỳ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("BaseDebB"))
            .Columns.Add(dgbGrid.Columns("BaseCrdB"))
        End With
        Dim dgbDebC As New JS_HeaderBand : With dgbDebC
            .Caption = "Số dư cuối kỳ"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("BaseDebC"))
            .Columns.Add(dgbGrid.Columns("BaseCrdC"))
        End With

        ' Currency ID and rate sit between the Base bands and the Orgl bands. The Orgl bands
        ' repeat the same A, B and C debit/credit pairs in foreign currency.
        Dim dgbOrglMoney As New JS_HeaderBand : With dgbOrglMoney
            .Caption = "Ngoại tệ"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("OrglID"))
            .Columns.Add(dgbGrid.Columns("OrglRate"))
        End With

        Dim dgbDebA_M As New JS_HeaderBand : With dgbDebA_M
            .Caption = "Số dư đầu kỳ"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("OrglDebA"))
            .Columns.Add(dgbGrid.Columns("OrglCrdA"))
        End With
        Dim dgbDebB_M As New JS_HeaderBand : With dgbDebB_M
            .Caption = "Phát sinh trong kỳ"
            .VisibleIndex = 7
            .Columns.Add(dgbGrid.Columns("OrglDebB"))
            .Columns.Add(dgbGrid.Columns("OrglCrdB"))
        End With
        Dim dgbDebC_M As New JS_HeaderBand : With dgbDebC_M
            .Caption = "Số dư cuối kỳ"
            .VisibleIndex = 8
            .Columns.Add(dgbGrid.Columns("OrglDebC"))
            .Columns.Add(dgbGrid.Columns("OrglCrdC"))
        End With

        Dim dgbOther As New JS_HeaderBand : With dgbOther
            .Caption = "Thông tin khác"
            .VisibleIndex = 9
            .Columns.Add(dgbGrid.Columns("AccountName1"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("InvRemark"))
        End With
        With dgbGrid
            ' Assumes the layout created at least two bands; both get the same caption, so they
            ' read as one debt-document header.
            .Bands.Item(0).Caption = "Chứng từ công nợ"
            .Bands.Item(1).Caption = "Chứng từ công nợ"
            .Bands.Add(dgbDebA)
            .Bands.Add(dgbDebB)
            .Bands.Add(dgbDebC)
            .Bands.Add(dgbOrglMoney)
            .Bands.Add(dgbDebA_M)
            .Bands.Add(dgbDebB_M)
            .Bands.Add(dgbDebC_M)
            .Bands.Add(dgbOther)
        End With
    End Sub
#End Region


#Region " -/- ================= PRINT ================= -/- "
    ''' <summary>
    ''' The mode is 1 for print, 2 for grid and 3 for pivot, as the print bar handlers pass. Any
    ''' value other than 2 or 3 ends in the printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker is checked in turn, and the first that returns False stops the run before
        ' ParaFR or the data is touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjGrpList.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .ListID = "1%"
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and it is passed on to the stored procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The picker selection texts are joined with no separator between them.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
        End With
        '---------------------------------------

        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so Print just stops and no view is opened.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            '---==== View grid ====---
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows came back, the filter panel auto-hides to give the grid room. When
                ' none did, it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide Else DockPanel1.Visibility = DockVisibility.Visible
                '---==== Xem Pivot ====---
            Case 3
                Dim _pivot As New FR_clsPivot
                With _pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, for example "DM_frmX" becomes
                    ' "DM_rptX". A name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from the same JS_OutputName sent to the stored
                    ' procedure as @OutputName. If JS_OutputName is "U1", the query reads
                    ' [zU1_DM_tmpDebtTrial2].
                    .PivotStr = "SELECT * FROM " & "[z" & JS_OutputName & "_DM_tmpDebtTrial2]"
                End With
                FR_MenuFR.PivotShow(_pivot)
                '---==== Xem in ====---
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and returns False, so callers stop; True
    ''' only means a table came back, possibly with no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless a non-Nothing table comes back, so an exception also yields False.
        Dim _bReturn As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtTrial"
                ' JS_SVR is used through a shared reference, so earlier parameters are cleared
                ' before this call's set is added.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ListID", ParaFR.ListID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)

                '---- Return + close ----
                DataDetail = .ReturnDataTable
            End With
            ' An empty table still counts as success; the grid path then shows zero rows and keeps
            ' the filter panel visible.
            If DataDetail IsNot Nothing Then _bReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _bReturn
    End Function
#End Region

    ''' <summary>
    ''' Pickers are configured first, then the period and grid, and only then are the print bar
    ''' handlers attached. No run can start before the grid is built.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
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
            ' Limits the account picker to unlocked leaf accounts with iAccount 3 whose ID starts
            ' with a character up to '2'. For example, "131" qualifies and "331" does not.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount=3))"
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
        ' Called after the pickers are set and before any data exists, so the band layout depends
        ' only on the saved layout, not on results.
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    '---- Run subs ----
    Private Sub ClickPrint(sender As System.Object, e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As System.Object, e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As System.Object, e As System.EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As System.Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        '--------------------------
        If e.Clicks > 1 Then
            ' Only double-clicks on data rows drill down; negative handles, such as group rows,
            ' are ignored.
            If e.RowHandle >= 0 Then
                ' This matches the column FieldName, not the Name, so auto-created columns still
                ' drill down.
                Select Case e.Column.FieldName
                    ' Opens the ledger for the clicked row's object and account with EntryID
                    ' cleared. These values stay in ParaFR until the next Print overwrites
                    ' ObjectID and AccountID.
                    Case "AccountID", "ObjectID"
                        ParaFR.iReturn = 2
                        ParaFR.EntryID = ""
                        ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
                        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
                        DM_Print.DM_ARLedger(ParaFR)
                    ' Opens the debt ledger for the single entry in RefID, with "%" passed for
                    ' object and account in place of the row's values.
                    Case "RefID"
                        ParaFR.iReturn = 2
                        ParaFR.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "RefID")
                        ParaFR.ObjectID = "%"
                        ParaFR.AccountID = "%"
                        DM_Print.DM_ARDebtLedger(ParaFR)
                    Case Else

                End Select

            End If
            '--------------------------
        End If
    End Sub
End Class
