' Collects the branch, cash account, period and one optional filter from the screen's pickers into
' ParaFR. It then runs the report procedure ProcName with those values and sends the result to the
' printed report, the grid or a pivot. Derived report forms change only ProcName and Filter in
' their constructors. Filter decides which picker Me_Load shows, which picker Print validates and
' copies into ParaFR, and which extra parameter RunSP sends. Print must fill ParaFR before calling
' RunSP, because RunSP reads every parameter from ParaFR and not from the controls.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

''' <summary>
''' Report form (CB01): the receipt vouchers (CR, BR) of the period, one line a voucher, filtered by
''' cash account and object. CB_rptTranR runs once for each print, grid or pivot request.
''' The other CB reports are this screen over their own procedure (ProcName) and filter (Filter).
''' </summary>
Public Class CB_rptTranR : Inherits JS_Form
    ''' <summary>
    ''' Replaced on every run: Print resets it to an empty table and RunSP overwrites it with the
    ''' procedure's result, which grid mode binds to dgcGrid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Holds the parameters of the last run, so a derived RowOpen (as in CB_rptTrial) can reuse the
    ''' same period and filters for a follow-up report.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>The report's procedure; the pivot reads z&lt;OutputName&gt;_CB_tmp&lt;name after CB_rpt&gt;2.</summary>
    Protected Property ProcName As String = "CB_rptTranR"
    ''' <summary>The procedure's parameter after @AccountID, shown as its box: ObjectID, ProjID, iReport (optReport) or none.</summary>
    Protected Property Filter As String = "ObjectID"

#Region "Grid Layout"
    ''' <summary>
    ''' JS_BandedLayout sets up the banded grid for this menu; if that leaves no columns, the grid
    ''' builds its columns from the data source once it is bound.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        dgbGrid.OptionsBehavior.AutoPopulateColumns = (dgbGrid.Columns.Count <= 0)
        dgbGrid.OptionsBehavior.ReadOnly = True
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks and rows with a negative handle, such as group rows, are ignored, so only
        ' a double click on a data row opens anything.
        If e.Clicks < 2 OrElse e.RowHandle < 0 Then Exit Sub
        RowOpen(e.RowHandle)
    End Sub
    ''' <summary>A double click on a data row opens its voucher.</summary>
    Protected Overridable Sub RowOpen(ByVal RowHandle As Integer)
        Dim _Allow As New JS_MenuAllow
        With _Allow
            ' The row's TransID becomes the menu to open and its DocumentID the entry within it,
            ' and AP_Menu.MenuMdi opens that voucher.
            .MenuID = CStr(dgbGrid.GetRowCellValue(RowHandle, "TransID"))
            .EntryID = CStr(dgbGrid.GetRowCellValue(RowHandle, "DocumentID"))
        End With
        AP_Menu.MenuMdi(_Allow)
    End Sub
#End Region

#Region "RUN"
    ''' <summary>
    ''' _iReturn is 1 for print, 2 for grid and 3 for pivot.
    ''' </summary>
    Protected Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save its selection before the run; the object and project pickers are
        ' checked only when Filter makes them the visible filter.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Filter = "ObjectID" AndAlso Not AP_ObjectListed1.DataSave Then Exit Sub
        If Filter = "ProjID" AndAlso Not AP_ProjListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .AccountID = AP_AcctListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is true only for grid mode (2) and is sent as @IsReturn, while iReturn
            ' keeps the exact mode for the report viewer.
            .IsReturn = (_iReturn = 2)
            .iReturn = _iReturn
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' OptionText starts with the branch and account selections, and the Filter case below
            ' appends the object or project selection; the iReport case appends nothing.
            .OptionText = AP_Branch1.TextSelected & AP_AcctListed1.TextSelected
            Select Case Filter
                Case "ObjectID" : .ObjectID = AP_ObjectListed1.Text : .OptionText &= AP_ObjectListed1.TextSelected
                Case "ProjID" : .ProjID = AP_ProjListed1.Text : .OptionText &= AP_ProjListed1.TextSelected
                Case "iReport" : .iReport = optReport.Value
            End Select
        End With

        ' Reset before the run; if RunSP fails, Print stops here and the grid stays bound to its
        ' previous source.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when the grid has rows and stays open on an empty
                ' result, so the user can change the filters at once.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim PivotFR As New FR_clsPivot
                With PivotFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table the procedure leaves behind, not DataDetail;
                    ' Mid(ProcName, 7) drops the CB_rpt prefix, so CB_rptTranR reads
                    ' [z<OutputName>_CB_tmpTranR2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_CB_tmp" & Mid(ProcName, 7) & "2]"
                End With
                MenuFR.PivotShow(PivotFR)
            Case Else
                ' Print mode (1), and any other code, passes ParaFR to the report viewer.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs ProcName as a stored procedure with ParaFR's values and returns True only when a table
    ''' comes back; an exception is shown in a message box and the result stays False.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = ProcName
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@AccountID", ParaFR.AccountID)
                ' The extra parameter is named after the ParaFR property it reads by name: Filter
                ' "ProjID" sends @ProjID = ParaFR.ProjID, and an empty Filter sends nothing.
                If Filter <> "" Then .SqlParaAdd("@" & Filter, CallByName(ParaFR, Filter, CallType.Get))
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Points each picker at its list (branch ADB, account CLA, object CLO, project CLR) and shows
    ''' only the picker that Filter needs. It then loads the period and grid layout and wires the
    ''' print bar's three buttons to Print modes 1, 2 and 3.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "ADB" : .FilterID = "ADB"
        End With
        With AP_AcctListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLA" : .FilterID = "CLA"
            ' Only accounts with IsParent=0 are offered.
            .Except = "(IsParent=0)"
        End With
        With AP_ObjectListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLO" : .FilterID = "CLO"
        End With
        With AP_ProjListed1.Listed
            .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "CLR" : .FilterID = "CLR"
        End With
        AP_ObjectListed1.Visible = (Filter = "ObjectID")
        AP_ProjListed1.Visible = (Filter = "ProjID")
        optReport.Visible = (Filter = "iReport")
        AP_PeriodDate1.DataLoad()
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

End Class
