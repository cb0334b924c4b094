' Builds a debt trial balance report screen, and string comparisons in this file are
' case-insensitive because of Option Compare Text. On load it sets up the branch, account,
' object-group and object pickers and the period picker, then lays out a banded grid. Each
' print-bar button calls Print with a mode. Print copies the picker values into ParaFR and runs
' the stored procedure through RunSP. It then binds the result to the grid, opens a pivot or shows
' a report. Double-clicking a grid row reuses ParaFR to open a ledger for that row's object and
' account.
Option Compare Text

Imports System.Data
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class DM_rptObjDebtTrial
    Inherits JS_Form

    ''' <summary>
    ''' Holds the table returned by the most recent RunSP call, and is bound to the grid only in
    ''' grid mode.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared parameter object read by the pickers, RunSP, the report viewers and the ledger
    ''' drill-down; its SessionID is copied into every picker on load.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region "FORMS"

    ''' <summary>
    ''' Every picker gets the same session and menu IDs. Grid layout runs before the print-bar
    ''' handlers are attached, so the bands exist before any data arrives.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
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
            ' Limits the account picker to rows with IsLocked=0, IsParent=0 and iAccount=3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (iAccount=3))"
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
        Grid()
        ' Buttons map to Print modes: print is 1, grid is 2, pivot is 3.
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

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' More than one click means a double-click. Negative row handles are group rows, which
        ' carry no ObjectID or AccountID, so they are skipped.
        If e.Clicks > 1 AndAlso Not e.RowHandle < 0 Then
            ' These writes overwrite the shared ParaFR, but Print reloads ObjectID and AccountID
            ' from the pickers on its next run.
            ParaFR.iReturn = 2
            ParaFR.ObjectID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID"))
            ParaFR.AccountID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "AccountID"))
            DM_Print.DM_ObjLedger(ParaFR)
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved layout keyed by MenuID and then groups the columns under captioned header
    ''' bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim vLayout As New JS_BandLayout
        With vLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        Dim vBand As JS_GridBand = dgbGrid
        ' With no saved columns, columns are auto-created from the data source and the bands below
        ' are skipped, because the named columns do not exist yet.
        vBand.OptionsBehavior.AutoPopulateColumns = IIf(vBand.Columns.Count <= 0, True, False)
        vBand.OptionsBehavior.ReadOnly = True
        If vBand.Columns.Count <= 0 Then Exit Sub

        ' Each band groups a debit/credit pair looked up by field name; the Base and Orgl columns
        ' come in A, B and C sets under the same three captions.
        Dim band1 As New JS_HeaderBand
        With band1
            band1.Caption = "Số dư đầu kỳ"
            band1.VisibleIndex = 2
            band1.Columns.Add(dgbGrid.Columns("BaseDebA"))
            band1.Columns.Add(dgbGrid.Columns("BaseCrdA"))
        End With
        Dim band2 As New JS_HeaderBand
        With band2
            band2.Caption = "Phát sinh trong kỳ"
            band2.VisibleIndex = 3
            band2.Columns.Add(dgbGrid.Columns("BaseDebB"))
            band2.Columns.Add(dgbGrid.Columns("BaseCrdB"))
        End With
        Dim band3 As New JS_HeaderBand
        With band3
            band3.Caption = "Số dư cuối kỳ"
            band3.VisibleIndex = 4
            band3.Columns.Add(dgbGrid.Columns("BaseDebC"))
            band3.Columns.Add(dgbGrid.Columns("BaseCrdC"))
        End With
        Dim band4 As New JS_HeaderBand
        With band4
            band4.Caption = "Ngoại tệ"
            band4.VisibleIndex = 5
            band4.Columns.Add(dgbGrid.Columns("OrglID"))
            band4.Columns.Add(dgbGrid.Columns("OrglRate"))
        End With
        Dim band5 As New JS_HeaderBand
        With band5
            band5.Caption = "Số dư đầu kỳ"
            band5.VisibleIndex = 6
            band5.Columns.Add(dgbGrid.Columns("OrglDebA"))
            band5.Columns.Add(dgbGrid.Columns("OrglCrdA"))
        End With
        Dim band6 As New JS_HeaderBand
        With band6
            band6.Caption = "Phát sinh trong kỳ"
            band6.VisibleIndex = 7
            band6.Columns.Add(dgbGrid.Columns("OrglDebB"))
            band6.Columns.Add(dgbGrid.Columns("OrglCrdB"))
        End With
        Dim band7 As New JS_HeaderBand
        With band7
            band7.Caption = "Số dư cuối kỳ"
            band7.VisibleIndex = 8
            band7.Columns.Add(dgbGrid.Columns("OrglDebC"))
            band7.Columns.Add(dgbGrid.Columns("OrglCrdC"))
        End With
        Dim band8 As New JS_HeaderBand
        With band8
            band8.Caption = "Thông tin khác"
            band8.VisibleIndex = 9
            band8.Columns.Add(dgbGrid.Columns("AccountName1"))
            band8.Columns.Add(dgbGrid.Columns("ObjectName1"))
            band8.Columns.Add(dgbGrid.Columns("InvRemark"))
        End With

        With dgbGrid
            ' The first two bands from the restored layout get the same caption.
            .Bands(0).Caption = "Chứng từ công nợ"
            .Bands(1).Caption = "Chứng từ công nợ"
            .Bands.Add(band1)
            .Bands.Add(band2)
            .Bands.Add(band3)
            .Bands.Add(band4)
            .Bands.Add(band5)
            .Bands.Add(band6)
            .Bands.Add(band7)
            .Bands.Add(band8)
        End With
    End Sub

    ''' <summary>
    ''' Modes: 2 is grid, 3 is pivot, and any other value shows the report. If any picker's DataSave
    ''' fails, nothing is sent to the server.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_AcctListed1.DataSave() Then Exit Sub
        If Not AP_ObjGrpList.DataSave() Then Exit Sub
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
            ' A fixed "%" list ID is passed to the stored procedure as @ListID.
            .ListID = "%"
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' The summary text joins the four pickers' selected texts in picker order.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed1.TextSelected + _
                          AP_ObjGrpList.TextSelected + AP_ObjectListed1.TextSelected
        End With

        ' The table is reset before the call, so a failed run leaves an empty table rather than
        ' the previous result.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when rows came back and stays visible when the
                ' result is empty, so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim Pivot = New FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value sent to the
                    ' procedure as @OutputName, so RunSP must have run first.
                    .PivotStr = "SELECT * FROM [" + "z" + JS_OutputName + "_DM_tmpDebtTrial2" + "]"
                End With
                FR_MenuFR.PivotShow(Pivot)

            Case Else
                ' Mode 1 and any other value pass ParaFR to the report viewer.
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region

#Region "FUNCTIONS"

    ''' <summary>
    ''' Returns True only when the procedure yields a table that is not Nothing. Any exception is
    ''' shown in a message box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtTrial"
                ' Clear Parameter
                .SqlParaClear()
                ' Add Parameter
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' The dates come from the period picker through Print. @SessionID comes from
                ' ParaFR as set by the caller.
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                ' AccountID, ObjGrpID and ObjectID hold the pickers' texts, not single keys.
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@ListID", ParaFR.ListID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                ' The output name lets the pivot query the table this run writes.
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
