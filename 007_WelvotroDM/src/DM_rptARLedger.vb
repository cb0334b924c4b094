' Builds a ledger report filtered by branch, account, object group, object and period, and shows
' it as a printed report, a grid or a pivot. Load sets up the filter lists and grid bands and
' hooks the print bar buttons, which call Print with 1, 2 or 3. Print saves the filter controls,
' fills ParaFR, calls RunSP to run the DM_rptLedger stored procedure into DataDetail, and then
' picks the output. When the form is opened for a drill-down with ParaFR.IsThrilldown set,
' Activated copies ParaFR into the controls and prints once. Double-clicking a grid row opens that
' row's source document.
Option Compare Text

Imports System.ComponentModel
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.SVR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Public Class DM_rptARLedger
    Inherits JS_Form
    ''' <summary>
    ''' Holds the table from the latest RunSP call and is replaced on every Print.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Carries parameters both ways: a caller fills it before a drill-down, and Print refills it
    ''' before handing it to the report or pivot viewers.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#Region " BandedGridView Layout "
    ''' <summary>
    ''' Applies the stored layout for this menu ID, then groups the amount, currency and other
    ''' columns into bands after the two document-info bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid.OptionsBehavior
            ' With no columns left after the layout, the grid builds them when data is first
            ' bound, and band setup below is skipped.
            .AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .ReadOnly = True
        End With
        ' The bands look up columns by name, so they are only built once the layout has supplied
        ' columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        'Band 2 Tien hach toan
        Dim dgbBase As New JS_HeaderBand
        With dgbBase
            .Caption = "Tiền hạch toán (VND)"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseDeb"))
            .Columns.Add(dgbGrid.Columns("BaseCrd"))
        End With
        'Band 3 - Nguyen te goc
        Dim dgbOrgl As New JS_HeaderBand
        With dgbOrgl
            .Caption = "Nguyên tệ gốc"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OrglID"))
            .Columns.Add(dgbGrid.Columns("OrglRate"))
            .Columns.Add(dgbGrid.Columns("OrglDeb"))
            .Columns.Add(dgbGrid.Columns("OrglCrd"))
        End With
        Dim dgbOrther As New JS_HeaderBand
        With dgbOrther
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("OffAcctID"))
            .Columns.Add(dgbGrid.Columns("Remark1"))
        End With
        ' Assumes the layout left at least two bands; both get the same caption.
        dgbGrid.Bands(0).Caption = "Thông tin chứng từ"
        dgbGrid.Bands(1).Caption = "Thông tin chứng từ"
        dgbGrid.Bands.Add(dgbBase)
        dgbGrid.Bands.Add(dgbOrgl)
        dgbGrid.Bands.Add(dgbOrther)
    End Sub
#End Region

    ''' <summary>
    ''' _iReturn selects the output: 1 prints the report, 2 fills the grid, 3 opens the pivot, and
    ''' any other value also goes to the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        'Save Data
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_AcctListed1.DataSave() = False Then Exit Sub
        If AP_ObjGrpList.DataSave() = False Then Exit Sub
        If AP_ObjectListed1.DataSave() = False Then Exit Sub
        'Para
        With ParaFR
            .ModuleID = "DM"
            .MenuID = Me.MenuAllow.MenuID
            ' A menu ID "X" with option 2 gives report ID "X.2".
            .ReportID = Me.MenuAllow.MenuID & "." & AP_Option21.Value.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_AcctListed1.Text
            .ObjGrpID = AP_ObjGrpList.Text
            .ObjectID = AP_ObjectListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid output.
            .IsReturn = _iReturn = 2
            .iReturn = _iReturn
            .CanPrt = Me.MenuAllow.IsPrt

            .iData = AP_iData1.Value
            .iReport = AP_Option21.Value
            .ListID = "1%"
            ' Joins the selected-item texts of the four filter controls for display with the
            ' report.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected & AP_ObjGrpList.TextSelected & AP_ObjectListed1.TextSelected
        End With

        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2 'Return Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to give the grid room; with none, it
                ' stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If
            Case 3 'Return Pivot
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value RunSP passes as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & Welvotro.Libs.JS_Common.JS_OutputName & "_DM_tmpLedger2]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Any exception is shown to the user as a message and yields False, so the caller shows
    ''' nothing.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Stays False unless the call returns a table.
        RunSP = False
        Try
            ' JS_SVR is a shared object, so parameters are cleared before each call to drop those
            ' from any earlier command.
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
                .SqlParaAdd("@OutputName", Welvotro.Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#Region "Event-Handle"
    ''' <summary>
    ''' Runs on every activation, but only does work for a pending drill-down.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown = False Then Exit Sub
        ' An EntryID such as "131@KH01" splits into AccountID "131" and ObjectID "KH01"; an "@" in
        ' first position or no "@" leaves both unchanged.
        If ParaFR.EntryID.IndexOf("@") > 0 Then
            If ParaFR.EntryID.IndexOf("@") < _ParaFR.EntryID.Length Then
                ParaFR.AccountID = ParaFR.EntryID.Substring(0, ParaFR.EntryID.IndexOf("@"))
                ParaFR.ObjectID = ParaFR.EntryID.Remove(0, ParaFR.EntryID.IndexOf("@") + 1)
            End If
        End If

        AP_iData1.Value = ParaFR.iData
        ' Drill-downs always use report option 1.
        AP_Option21.Value = 1
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' The "<Listed>" marker is turned into the "%" wildcard in each filter text.
        AP_AcctListed1.Text = Replace(ParaFR.AccountID, "<Listed>", "%")
        AP_ObjGrpList.Text = Replace(ParaFR.ObjGrpID, "<Listed>", "%")
        AP_ObjectListed1.Text = Replace(ParaFR.ObjectID, "<Listed>", "%")

        ' Cleared before printing so the next activation does not run the report again.
        ParaFR.IsThrilldown = False

        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'userControl
        With AP_Branch1
            ' Each filter list gets the session, menu, and the list and filter IDs that choose its
            ' source.
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Limits account choices to unlocked leaf accounts whose ID starts with a character up
            ' to "2" and whose iAccount is 2 or 3.
            .Listed.Except = "((IsLocked=0) AND (IsParent=0) AND (LEFT(AccountID,1)<='2') AND (iAccount IN (2,3)))"
        End With
        With AP_ObjGrpList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLOG"
            .Listed.FilterID = "CLOG"
        End With
        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With
        AP_PeriodDate1.DataLoad()
        Grid()
        ' Handlers are added here, after the grid is set up, so every button goes through Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on double clicks; negative row handles, such as group rows, are ignored.
        If CType(e, System.Windows.Forms.MouseEventArgs).Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim newMenu As New JS_MenuAllow
                With newMenu
                    ' The row's TransID becomes the menu to open and its DocumentID the entry, so
                    ' the source document opens in its own form.
                    .MenuID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"), String)
                    .EntryID = CType(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"), String)
                End With
                AP_Menu.MenuMdi(newMenu)
            End If
        End If
    End Sub
End Class
