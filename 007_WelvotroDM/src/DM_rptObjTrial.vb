' Builds a report of debit and credit amounts per account and object, in accounting currency and
' in original currency, each split into opening, in-period and closing figures. On load the four
' filter selectors and the period are set up, the banded grid is laid out, and the print-bar
' buttons are wired. Each button calls Print with a mode; Print fills ParaFR from the controls,
' RunSP runs the stored procedure into DataDetail, and the mode picks a printed report, the grid
' or a pivot. Double-clicking a grid row reuses ParaFR to open the ledger for that row's object
' and account.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.FR
Public Class DM_rptObjTrial

    Private Property DataDetail As New DataTable
    Public Property ParaFR As New Libs.JS_ParaFR
    ''' <summary>
    ''' Applies the saved layout for this menu, then nests two groups of bands under the grid's
    ''' existing bands: accounting currency (Base columns) and original currency (Orgl columns),
    ''' each split into opening, in-period and closing debit/credit pairs.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data source only when the saved layout supplied none.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet, the named column lookups below have nothing to attach, so band
        ' building is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim nStartDA As New JS_HeaderBand
        With nStartDA
            .Caption = "Đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("BaseDebA"))
            .Columns.Add(dgbGrid.Columns("BaseCrdA"))
        End With

        Dim nInDA As New JS_HeaderBand
        With nInDA
            .Caption = "Trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("BaseDebB"))
            .Columns.Add(dgbGrid.Columns("BaseCrdB"))
        End With

        Dim nEndDA As New JS_HeaderBand
        With nEndDA
            .Caption = "Cuối kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseDebC"))
            .Columns.Add(dgbGrid.Columns("BaseCrdC"))
        End With
        Dim nCurA As New JS_HeaderBand
        With nCurA
            .Caption = "Tiền hạch toán"
            .VisibleIndex = 2
            .Children.Add(nStartDA)
            .Children.Add(nInDA)
            .Children.Add(nEndDA)
        End With

        Dim nStart As New JS_HeaderBand
        With nStart
            .Caption = "Đầu kỳ"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("OrglDebA"))
            .Columns.Add(dgbGrid.Columns("OrglCrdA"))
        End With

        Dim nIn As New JS_HeaderBand
        With nIn
            .Caption = "Trong kỳ"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("OrglDebB"))
            .Columns.Add(dgbGrid.Columns("OrglCrdB"))
        End With

        Dim nEnd As New JS_HeaderBand
        With nEnd
            .Caption = "Cuối kỳ"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("OrglDebC"))
            .Columns.Add(dgbGrid.Columns("OrglCrdC"))
        End With
        Dim nTotal As New JS_HeaderBand
        With nTotal
            .Caption = "Tiền nguyên tệ"
            .VisibleIndex = 3
            .Children.Add(nStart)
            .Children.Add(nIn)
            .Children.Add(nEnd)
        End With
        ' Relies on the layout having produced at least two top-level bands; the two new groups
        ' are added after them.
        dgbGrid.Bands(0).Caption = "Tài khoản"
        dgbGrid.Bands(1).Caption = "Đối tượng"
        dgbGrid.Bands.Add(nCurA)
        dgbGrid.Bands.Add(nTotal)

    End Sub
    Private Sub Print(_iReturn As Byte)
        ' If any selector's DataSave returns False, Print stops before ParaFR or the grid are
        ' touched.
        If Not AP_Branch1.DataSave() OrElse Not AP_AcctListed1.DataSave() OrElse Not AP_ObjGrpList.DataSave() OrElse Not AP_ObjectListed1.DataSave() Then Return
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
            ' Only grid mode (2) sets IsReturn, which RunSP passes to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)

            .iReturn = _iReturn


            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selected text of all four filters in a fixed order for display with the
            ' report.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
        End With

        ' Cleared so a run that fails does not show the previous result.
        DataDetail = New DataTable
        If Not RunSP() Then Return
        ' Modes come from the print-bar handlers: 1 printed report (Case Else), 2 grid, 3 pivot.
        Select Case _iReturn
            Case 2

                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' When rows come back the filter panel auto-hides to give room to the grid; an
                ' empty result keeps it open for changing the filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file follows the form name, e.g. "DM_frmObjTrial" becomes
                    ' "DM_rptObjTrial".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value RunSP sends as
                    ' @OutputName, so the procedure must have run in this Print call first.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpObjectTrial2]"
                End With
                PivotShow(clsPivot)
            Case Else
                ReportShow(ParaFR)
        End Select

    End Sub
    ''' <summary>
    ''' Reads all parameters from ParaFR, so Print must fill it beforehand. Returns True only when
    ''' ReturnDataTable gives a table, even an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Any exception is caught, its message is shown and the result stays False. The caller
        ' then returns without showing the report.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptObjectTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Each selector gets the session, menu and its list and filter ID before use. Handlers are
    ''' attached last, after the grid exists.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ' Offers only accounts that are unlocked, not parents, and have iAccount 2 or 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (iAccount IN (2,3)))"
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


        ' Loads the period so Print can read PeriodID, Date1 and Date2.
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    ''' <summary>
    ''' Mode 1, printed report.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    ''' <summary>
    ''' Mode 2, grid.
    ''' </summary>
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    ''' <summary>
    ''' Mode 3, pivot.
    ''' </summary>
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks and negative row handles (group or special rows) are ignored.
        If e.Clicks <= 1 Then Return
        If e.RowHandle < 0 Then Return
        ' Overwrites ObjectID and AccountID in the shared ParaFR. The next Print call reassigns
        ' both from the selectors, so the report filters are restored there.
        ParaFR.iReturn = 2
        ParaFR.ObjectID = dgbGrid.GetRowCellValue(e.RowHandle, "ObjectID")
        ParaFR.AccountID = dgbGrid.GetRowCellValue(e.RowHandle, "AccountID")
        DM_Print.DM_ObjLedger(ParaFR)
    End Sub
End Class
