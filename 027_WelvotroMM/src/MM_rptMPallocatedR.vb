' Runs the MM_rptMPallocatedR stored procedure with the form's filter values and shows the result
' as a banded grid, a pivot or a printed report. Filter controls fill ParaFR, RunSP sends ParaFR
' to the procedure, and Print picks the output from the mode it receives. The grid layout is built
' once at load, before any data arrives. ParaFR is public, so a caller can preset it and set
' IsThrilldown; the next activation then copies those values into the filters and calls Print
' itself. Option Compare Text makes = and Select Case string matches case-insensitive.
Option Compare Text
Imports Welvotro.AP, Welvotro.CL, Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Public Class MM_rptMPallocatedR
#Region "Contructors"
    ''' <summary>
    ''' Replaced with a new table before each run and filled by RunSP; it is bound to the grid only
    ''' in grid mode.
    ''' </summary>
    Private Property DataList As New DataTable
    ''' <summary>
    ''' Holds every filter value sent to the procedure and the report viewer; SessionID is never set
    ''' here, so it must come from whoever created the form.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR
#End Region

#Region "Form's Methods"
    Private Sub Grid()
        With dgcGrid
            .Dock = DockStyle.Fill
        End With

        ' The saved layout keyed by the menu ID may add columns to dgbGrid; the checks below
        ' depend on whether it did.
        Dim oLayout As New JS_BandedLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        oLayout = Nothing

        With dgbGrid
            ' Columns are generated from the data source only when the layout supplied none: 0
            ' columns gives True, 12 gives False.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        ' Header bands are built only over columns the layout supplied; without them the band
        ' setup below is skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        '-----------------------
        Dim oCols As JS_HeaderBand
        ' Each band groups columns by field name, and VisibleIndex values 2 to 5 place the four
        ' bands in this order.
        oCols = New JS_HeaderBand
        With oCols
            .Caption = "YC SX/GC"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("MRID"))
            .Columns.Add(dgbGrid.Columns("ObjectID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        Dim oCols1 As JS_HeaderBand
        oCols1 = New JS_HeaderBand
        With oCols1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
        End With

        Dim oCols2 As JS_HeaderBand
        oCols2 = New JS_HeaderBand
        With oCols2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim oCols3 As JS_HeaderBand
        oCols3 = New JS_HeaderBand
        With oCols3
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
        End With

        '------
        dgbGrid.BandFixed.Caption = "KHTK"
        dgbGrid.BandScroll.Caption = "Mặt hàng"

        With dgbGrid
            .Bands.Add(oCols)
            .Bands.Add(oCols1)
            .Bands.Add(oCols2)
            .Bands.Add(oCols3)

            .BestFitColumns()
        End With
    End Sub

    ''' <summary>
    ''' Mode 2 binds the grid, 3 opens a pivot, and 1 or any other value opens the printed report;
    ''' the procedure runs in every mode.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each lookup must save its selection, in this order; the first one returning False stops
        ' the run before ParaFR or the data change.
        If (Not AP_Branch1.DataSave()) Then Exit Sub
        If (Not AP_SOListed1.DataSave()) Then Exit Sub
        If (Not AP_MPListed1.DataSave()) Then Exit Sub
        If (Not AP_ItemRoot1.DataSave()) Then Exit Sub
        If (Not AP_ItemListed1.DataSave()) Then Exit Sub
        If (Not AP_Creator1.DataSave()) Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MOID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            .IsChecked = optMP.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sends @IsReturn as True, so the report and pivot modes query with it
            ' False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            ' The option group's value goes out as @iMP, while its check state goes out as @IsBal.
            .iFilter = CInt(optMP.Value)
            .OptionText = AP_Branch1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected +
                AP_ItemRoot1.TextSelected + AP_ItemListed1.TextSelected + AP_Creator1.TextSelected
        End With

        ' Cleared first so a failed run leaves no earlier result in DataList.
        DataList = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                '----------------------Noi dung--------------------------------------
                dgcGrid.DataSource = DataList : dgbGrid.ExpandAllGroups() : dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' With rows to show, the filter panel auto-hides to give the grid room; with none,
                ' it stays open for new filters.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim pv As New FR.FR_clsPivot
                With pv
                    .MenuID = MenuAllow.MenuID : .PivotTitle = Me.Text : .PivotFile = Me.Name
                    .Date1 = ParaFR.Date1 : .Date2 = ParaFR.Date2
                    ' The pivot reads a table named from the same output name the procedure
                    ' receives as @OutputName, not from DataList.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MM_tmpMPallocatedR2]"
                End With
                FR.MenuFR.PivotShow(pv)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when the call throws or returns no table; an exception is shown to the user in a
    ''' message box.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            ' Reads only ParaFR and the output name, so Print must fill ParaFR before calling.
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPallocatedR"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                ' ParaFR.MOID is sent under the parameter name @MPID.
                .SqlParaAdd("@MPID", ParaFR.MOID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataList = .ReturnDataTable()
            End With
            ' A call that returns no table counts as failure even without an exception.
            If DataList Is Nothing Then Exit Function
            RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try
    End Function
#End Region

#Region "Form Events"
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation but acts only when a caller has set the drill-through flag.
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' Turns any <Listed> marker in the incoming IDs into % before it reaches the lookup text.
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")
        optMP.Value = ParaFR.iFilter
        optMP.IsChecked = ParaFR.IsChecked
        ' Cleared before Print so later activations, such as the one after an error box closes, do
        ' not run the report again.
        ParaFR.IsThrilldown = False
        ' Uses the caller's mode, so a drill-through can open straight into the grid, the pivot or
        ' the report.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            With .Listed
                ' Each lookup gets the session and menu IDs plus its list and filter IDs; Except
                ' carries a condition string for that list.
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID : .ListID = "ADB" : .FilterID = "ADB"
            End With
        End With

        With AP_SOListed1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "SO" : .FilterID = "SO" : .Except = "(iSOType>0)"
            End With
        End With

        With AP_MPListed1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "MP" : .FilterID = "MP" : .Except = ""
            End With
        End With

        With AP_Creator1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "ADU" : .FilterID = "ADU"
            End With
        End With

        With AP_ItemRoot1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "CLIR" : .FilterID = "CLI" : .Except = "(iItem IN (7,8))"
            End With
        End With

        With AP_ItemListed1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "CLI" : .FilterID = "CLI" : .Except = "(iItem NOT IN (0,3,4,5))"
            End With
        End With

        With AP_Creator1
            With .Listed
                .SessionID = ParaFR.SessionID : .MenuID = MenuAllow.MenuID
                .ListID = "ADU" : .FilterID = "ADU"
            End With
        End With

        ' The period control loads before Grid, so the layout is ready before any Print.
        AP_PeriodDate1.DataLoad()
        Grid()
    End Sub

#End Region

#Region "Control Events"
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows open an entry; negative handles are not data rows.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim menu As New JS_MenuAllow
        With menu
            ' String.Equals is case-sensitive and ignores Option Compare Text, so only the exact
            ' field name SOID opens the SO entry; any other column opens the row's MP entry.
            If Not (e.Column.FieldName.Equals("SOID")) Then
                .MenuID = "MP"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
            Else
                .MenuID = "SO"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
            End If
        End With
        AP_Menu.MenuMdi(menu)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If (e.Column Is Nothing) Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Matched on the column's Name, not its FieldName, and case-insensitively under Option
        ' Compare Text.
        Select Case (e.Column.Name)
            Case "DevDate1", "DevDate2"
                Dim r As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with ProcPer of 99 or more are left uncoloured; a value of 98 is still
                ' checked.
                If (r("ProcPer") >= 99) Then Exit Sub
                ' DateDiff counts days from today to the date, so a date one day back gives -1 and
                ' paints the cell, while today gives 0 and does not. Each date cell runs both
                ' checks, so either date being past paints both cells.
                If DateDiff(DateInterval.Day, Today, CDate(r("DevDate1"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
                If DateDiff(DateInterval.Day, Today, CDate(r("DevDate2"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region
End Class
