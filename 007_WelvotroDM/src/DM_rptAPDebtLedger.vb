' Runs a payables debt-ledger query and shows the result in one of several forms. Load sets up the
' filter lists, both grid layouts and the toolbar handlers. The toolbar handlers call Print with a
' mode: Print copies the filter controls into the shared ParaFR object, and RunSP passes those
' values to the stored procedure DM_rptDebtLedger. The result then goes to a report, to one of two
' grids, or to a pivot that reads the procedure's output table. A drill-down caller can preset
' ParaFR, and double clicks on grid cells open a further ledger or the source document.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.Utils

Public Class DM_rptAPDebtLedger
    ''' <summary>
    ''' Holds the table from the last RunSP call, and both grids bind to it directly. Print replaces
    ''' it with an empty table before each run, so a failed run leaves no stale rows here.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Public and shared with other forms. A caller can fill it and set IsThrilldown before this
    ''' form activates. The click handlers overwrite its fields in place, and the next Print
    ''' rebuilds them from the controls.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Loads the saved layout keyed by the menu ID plus "1", then groups named columns into four
    ''' extra header bands after the layout's own bands.
    ''' </summary>
    Private Sub Grid1()
        dgcGrid1.Dock = DockStyle.Fill

        Dim objLayout As JS_BandLayout = New JS_BandLayout
        With objLayout
            .GridID = Me.MenuAllow.MenuID & "1"
            .BandGrid = dgbGrid1
            .Layout()
        End With
        objLayout = Nothing
        With dgbGrid1
            ' When the layout gave no columns, the first data binding must create them, so the
            ' band setup below cannot run yet.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid1.Columns.Count <= 0 Then Exit Sub

        Dim objBand1 As JS_HeaderBand = New JS_HeaderBand
        With objBand1
            .Caption = "Chứng từ hạch toán"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid1.Columns("DocumentDate"))
            .Columns.Add(dgbGrid1.Columns("DocumentID"))
            .Columns.Add(dgbGrid1.Columns("TransID"))
            .Columns.Add(dgbGrid1.Columns("Memo1"))
        End With
        Dim objBand2 As JS_HeaderBand = New JS_HeaderBand
        With objBand2
            .Caption = "Tiền hạch toán"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid1.Columns("Debit"))
            .Columns.Add(dgbGrid1.Columns("Credit"))
        End With

        Dim objBand3 As JS_HeaderBand = New JS_HeaderBand
        With objBand3
            .Caption = "Tiền nguyên tệ"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid1.Columns("OrglID"))
            .Columns.Add(dgbGrid1.Columns("OrglDeb"))
            .Columns.Add(dgbGrid1.Columns("OrglCrd"))
        End With

        Dim objBand4 As JS_HeaderBand = New JS_HeaderBand
        With objBand4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid1.Columns("Remark1"))
            .Columns.Add(dgbGrid1.Columns("ObjectName1"))
            .Columns.Add(dgbGrid1.Columns("InvRemark"))
        End With
        With dgbGrid1
            ' Indexing Bands(0) and Bands(1) needs the layout to have created at least two bands
            ' already.
            .Bands(0).Caption = "Chứng từ công nợ"
            .Bands(1).Caption = "Chứng từ công nợ"
            .Bands.Add(objBand1)
            .Bands.Add(objBand2)
            .Bands.Add(objBand3)
            .Bands.Add(objBand4)
        End With
    End Sub

    ''' <summary>
    ''' Uses the same layout loading as Grid1 with the suffix "2", but adds no bands.
    ''' </summary>
    Private Sub Grid2()
        dgcGrid2.Dock = DockStyle.Fill

        Dim objLayout As JS_BandLayout = New JS_BandLayout
        With objLayout
            .GridID = Me.MenuAllow.MenuID & "2"
            .BandGrid = dgbGrid2
            .Layout()
        End With
        objLayout = Nothing
        With dgbGrid2
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' Mode 2 shows a grid, mode 3 opens a pivot, and any other value (1 from the print button)
    ''' opens the report viewer. RunSP runs first for every mode, and if it fails, nothing is shown.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' If any filter control reports False from DataSave, the run stops before ParaFR is
        ' touched.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_AcctListed1.DataSave = False Then Exit Sub
        If AP_ObjGrpList.DataSave = False Then Exit Sub
        If AP_ObjectListed1.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "DM"
            .MenuID = Me.MenuAllow.MenuID
            ' Joins the menu ID and the report option, so menu "X" with option 2 gives "X.2".
            .ReportID = Me.MenuAllow.MenuID & "." & AP_Option21.Value.ToString
            .PeriodID = AP_PeriodDate1.PeriodID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .EntryID = txtRefID.Text

            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and RunSP sends this value to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value

            .ListID = "3%"
            ' The selected texts of the four filters are joined with no separator.
            .OptionText = AP_Branch1.TextSelected &
                          AP_AcctListed1.TextSelected &
                          AP_ObjGrpList.TextSelected &
                          AP_ObjectListed1.TextSelected
        End With
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case _iReturn
            Case 2
                ' Option value 1 uses the banded first grid, and every other value uses the
                ' second. Only the matching tab page is left visible.
                If AP_Option21.Value = 1 Then
                    dgcGrid1.DataSource = DataDetail
                    dgbGrid1.ExpandAllGroups()
                    pageGrid1.PageVisible = True
                    pageGrid2.PageVisible = False
                    tabGrid.SelectedTabPage = pageGrid1
                Else
                    dgcGrid2.DataSource = DataDetail
                    dgbGrid2.ExpandAllGroups()
                    pageGrid1.PageVisible = False
                    pageGrid2.PageVisible = True
                    tabGrid.SelectedTabPage = pageGrid2
                End If
                DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim objPivot As FR_clsPivot = New FR_clsPivot
                With objPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derived from the form name, so a form named "DM_frmX" gives "DM_rptX".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' Reads the table named with JS_OutputName, the same name that RunSP sent as
                    ' @OutputName. This depends on RunSP having just succeeded.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_DM_tmpDebtLedger2]"
                End With
                FR_MenuFR.PivotShow(objPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure gives back a table. Any exception is caught here,
    ''' its message is shown to the user, and it also gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Every parameter is read from ParaFR, so Print must fill it first. BranchID and PeriodID
        ' are not sent.
        Dim _iReturn As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_rptDebtLedger"
                ' Clears the parameters left by earlier calls on the shared server object before
                ' adding new ones.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                .SqlParaAdd("@ObjGrpID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RefID", ParaFR.EntryID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@ListID", ParaFR.ListID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            ' A returned table with zero rows still counts as success.
            If Not DataDetail Is Nothing Then _iReturn = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return _iReturn
    End Function

    ''' <summary>
    ''' Runs on every activation but acts only when a caller has set IsThrilldown.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Exit Sub

        txtRefID.Text = ParaFR.EntryID
        AP_iData1.Value = ParaFR.iData
        ' Forces the report option to 1, so a grid-mode drill-down shows the banded first grid.
        AP_Option21.Value = 1
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_AcctListed1.Text = ParaFR.AccountID
        AP_ObjGrpList.Text = ParaFR.ObjGrpID
        AP_ObjectListed1.Text = ParaFR.ObjectID
        ' The flag is cleared before Print, so later activations of this form do not run the query
        ' again.
        ParaFR.IsThrilldown = False

        ' The mode comes from the caller through ParaFR.iReturn. The click handlers set it to 2.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB" : .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLA" : .Listed.FilterID = "CLA"
            ' Limits the account list to unlocked accounts that are not parents, whose ID starts
            ' at "3" or higher, and whose iAccount is 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)>='3') AND (iAccount=3))"
        End With
        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLOG" : .Listed.FilterID = "CLOG"
        End With
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID : .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO" : .Listed.FilterID = "CLO"
        End With

        AP_PeriodDate1.DataLoad()
        ' Setting an empty reference fires TextChanged, which leaves the period control enabled.
        txtRefID.Text = ""
        Grid1()
        Grid2()
        pageGrid1.PageVisible = True
        pageGrid2.PageVisible = False

        ' The handlers are attached here, once per load, so each toolbar click calls Print a
        ' single time.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub txtRefID_TextChanged(sender As Object, e As EventArgs) Handles txtRefID.TextChanged
        ' Empty, "%" or "*" means no single reference, so period dates apply. Any other text, even
        ' a blank space, disables the period picker.
        If {"", "%", "*"}.Contains(txtRefID.Text) Then
            AP_PeriodDate1.Enabled = True
        Else
            AP_PeriodDate1.Enabled = False
        End If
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

    Private Sub dgbGrid1_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid1.RowCellClick
        ' Reacts only to double (or further) clicks on data rows. Negative handles are skipped.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "DebtAcctID", "DebtObjID"
                ' Changes the shared ParaFR in place before passing it to DM_APLedger. EntryID is
                ' cleared so the ledger is not narrowed to one reference.
                ParaFR.iReturn = 2 : ParaFR.EntryID = ""
                ParaFR.ObjectID = dgbGrid1.GetRowCellValue(e.RowHandle, "DebtObjID")
                ParaFR.AccountID = dgbGrid1.GetRowCellValue(e.RowHandle, "DebtAcctID")
                DM_Print.DM_APLedger(ParaFR)
            Case "DocumentID", "DocumentDate"
                Dim oMenuAllow As JS_MenuAllow = New JS_MenuAllow
                With oMenuAllow
                    ' The row's TransID is used as the menu to open, and DocumentID as the entry
                    ' to show.
                    .MenuID = dgbGrid1.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid1.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(oMenuAllow)
        End Select
    End Sub

    Private Sub dgbGrid2_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid2.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' Same as the first grid, but this grid's columns are named AcctID and ObjectID instead of
        ' DebtAcctID and DebtObjID.
        Select Case e.Column.FieldName
            Case "AcctID", "ObjectID"
                ParaFR.iReturn = 2 : ParaFR.EntryID = ""
                ParaFR.ObjectID = dgbGrid2.GetRowCellValue(e.RowHandle, "ObjectID")
                ParaFR.AccountID = dgbGrid2.GetRowCellValue(e.RowHandle, "AcctID")
                DM_Print.DM_APLedger(ParaFR)
            Case "DocumentID", "DocumentDate"
                Dim oMenuAllow As JS_MenuAllow = New JS_MenuAllow
                With oMenuAllow
                    .MenuID = dgbGrid2.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid2.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(oMenuAllow)
        End Select
    End Sub
End Class
