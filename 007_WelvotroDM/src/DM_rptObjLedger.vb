' Runs a ledger report for accounts and objects over a date range and shows it as a printed
' report, a banded grid or a pivot. The filter controls are set up on load. Print copies them into
' ParaFR, and RunSP sends ParaFR to the DM_rptLedger stored procedure, whose table feeds the grid.
' When another form opens this one for drill-down with ParaFR already filled, the Activated
' handler pushes those values into the controls and runs Print once. Double-clicking a grid row
' opens the document that row came from.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Public Class DM_rptObjLedger
    ''' <summary>
    ''' Holds the result of the last RunSP call; the code writes the backing field _DataDetail
    ''' directly, and grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public so a calling form can fill it before showing this one; it carries the session, the
    ''' drill-down flag and key, and the parameters of the last run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim oBand As New JS_BandLayout
        With oBand
            .GridID = "DM13"
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved layout supplied none; in
            ' that case the next line stops before any header bands are added.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim oBand1 As New JS_HeaderBand
        With oBand1
            .Caption = "Tiền hạch toán (VND)"
            .VisibleIndex = 2
            ' These bands look columns up by field name, so the saved layout must supply
            ' these names.
            .Columns.Add(dgbGrid.Columns("BaseDeb"))
            .Columns.Add(dgbGrid.Columns("BaseCrd"))
        End With

        Dim oBand2 As New JS_HeaderBand
        With oBand2
            .Caption = "Nguyên tệ gốc"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OrglID"))
            .Columns.Add(dgbGrid.Columns("OrglRate"))
            .Columns.Add(dgbGrid.Columns("OrglDeb"))
            .Columns.Add(dgbGrid.Columns("OrglCrd"))
        End With

        Dim oBand3 As New JS_HeaderBand
        With oBand3
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("OffAcctID"))
            .Columns.Add(dgbGrid.Columns("Remark1"))
        End With


        ' Both existing bands get the same caption, so the saved layout must hold at least two
        ' bands.
        dgbGrid.Bands(0).Caption = "Thông tin chứng từ"
        dgbGrid.Bands(1).Caption = "Thông tin chứng từ"
        dgbGrid.Bands.Add(oBand1)
        dgbGrid.Bands.Add(oBand2)
        dgbGrid.Bands.Add(oBand3)

    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker's DataSave must succeed; the first one returning False stops the run with
        ' ParaFR unchanged.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjGrpList.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "DM"
            .MenuID = MenuAllow.MenuID
            ' The selected option becomes the report variant: with option 2 and menu ID M,
            ' ReportID is "M.2".
            .ReportID = MenuAllow.MenuID & "." & AP_Option21.Value.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) asks the procedure for rows back; print (1) and pivot (3) send
            ' IsReturn False.
            .IsReturn = IIf(_iReturn = 2, True, False)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value
            .ListID = "%"
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
        End With
        ' Cleared first so a failed run cannot leave the previous result in place. RunSP shows
        ' any exception and returns False, so a failed query ends here after the error is shown.
        _DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = _DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with none it stays
                ' open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    Me.DockPanel1.Visibility = Global.DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    Me.DockPanel1.Visibility = Global.DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value RunSP passes as
                    ' @OutputName, so the pivot depends on the procedure run just before it.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_DM_tmpLedger2]"
                End With
                FR.FR_MenuFR.PivotShow(oPivot)
            Case Else
                ' Mode 1 from the print button, and any other value, shows the formatted report
                ' from ParaFR.
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Public Function RunSP() As Boolean
        Dim _Return As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptLedger"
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
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Only a Nothing result counts as failure; an empty table still returns True, and
                ' grid mode then shows no rows.
                _DataDetail = .ReturnDataTable
            End With
            If Not _DataDetail Is Nothing Then
                _Return = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _Return
    End Function
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        ' Drill-down keys have the form account@object, so "131@KH01" gives AccountID "131" and
        ' ObjectID "KH01". With no "@", or "@" as the first character, both IDs keep their passed
        ' values.
        If ParaFR.EntryID.IndexOf("@") > 0 Then
            If ParaFR.EntryID.IndexOf("@") < _ParaFR.EntryID.Length Then
                With ParaFR
                    .AccountID = .EntryID.Substring(0, .EntryID.IndexOf("@"))
                    .ObjectID = .EntryID.Remove(0, .EntryID.IndexOf("@") + 1)
                End With
            End If
        End If
        AP_iData1.Value = ParaFR.iData
        ' Drill-down always uses report variant 1, whatever option the caller ran.
        AP_Option21.Value = 1
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' The "<Listed>" marker is turned into the "%" wildcard before it reaches the pickers.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_ObjGrpList.Text = Replace(ParaFR.ObjGrpID, "<Listed>", "%")
        AP_ObjectListed1.Text = Replace(ParaFR.ObjectID, "<Listed>", "%")
        ' Cleared before Print because Activated fires each time the form regains focus; without
        ' this, every reactivation would rerun the report.
        ParaFR.IsThrilldown = False
        ' Print reads the controls set above rather than ParaFR, so the drill-down values take
        ' effect through them.
        Print(ParaFR.iReturn)
    End Sub
    ''' <summary>
    ''' Load runs before the first Activated, so these list settings and the period defaults are in
    ''' place before a drill-down overwrites the controls.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
            ' The account list gets an extra filter expression on IsLocked, IsParent and iAccount.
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
        AP_PeriodDate1.DataLoad()
        Grid()

        ' The print bar's three buttons map to modes 1, 2 and 3 of Print.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            ' Negative row handles are group rows, which have no document to open.
            If Not e.RowHandle < 0 Then
                Dim oMenuAllow As New JS_MenuAllow
                With oMenuAllow
                    ' The row's TransID picks the entry form and DocumentID the record, so the
                    ' result set must include both columns.
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP.AP_Menu.MenuMdi(oMenuAllow)
            End If
        End If
    End Sub
End Class
