' Option Compare Text makes the string matching in this file ignore case, including the
' column-name Select Case in the cell painter. The form collects filter values from picker
' controls, and Print copies them into ParaFR. RunSP then runs a stored procedure and keeps the
' rows in DataList. Print shows the result as a banded grid, a pivot or a report, depending on
' which print-bar button was pressed. Grid builds the band headers once, on Load. For a
' drill-down, Activated loads the preset ParaFR back into the pickers and calls Print itself.
' Double-clicking a grid row opens the SO or MP entry behind it.
Option Compare Text
Public Class MM_rptMPTrial
    ''' <summary>
    ''' Holds the last result set. Print replaces it with a new empty table before each run, so a
    ''' failed run cannot leave the previous rows in place for the grid.
    ''' </summary>
    Private _DataList As DataTable = New DataTable
    ''' <summary>
    ''' Carries every filter value between Print, RunSP and the report or pivot viewers. A caller
    ''' can preset it through ParaFR before the form activates.
    ''' </summary>
    Private _ParaFR As New Libs.JS_ParaFR


    ''' <summary>
    ''' Builds a two-level band header over the grid's columns. Load calls it before any data is
    ''' bound, so bands appear only if the layout step has already produced the columns.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim _BandedLayout = New Libs.JS_BandedLayout With
            {.GridID = MenuAllow.MenuID, .BandedGrid = dgbGrid}
        _BandedLayout.Layout()
        _BandedLayout = Nothing

        With dgbGrid
            ' Columns are generated from the data source only when none exist yet, so a layout
            ' that defines columns is not overwritten on bind.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
        ' The band code looks columns up by field name, so it is skipped entirely when there are
        ' no columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' Band1 is a parent with four child bands of three columns each, for the first unit of
        ' measure. Band6 repeats the same structure for the second unit. Each child's VisibleIndex
        ' of 0 to 3 sets its order inside the parent.
        Dim _Band1, _Band2, _Band3, _Band4, _Band5 As Libs.JS_HeaderBand
        _Band1 = New Libs.JS_HeaderBand
        _Band2 = New Libs.JS_HeaderBand
        _Band3 = New Libs.JS_HeaderBand
        _Band4 = New Libs.JS_HeaderBand
        _Band5 = New Libs.JS_HeaderBand

        With _Band1
            .Caption = "Đơn vị tính 1"

            .VisibleIndex = 2
            .Children.Add(_Band2)
            .Children.Add(_Band3)
            .Children.Add(_Band4)
            .Children.Add(_Band5)
        End With

        With _Band2
            .Caption = "Hoạch định"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UMID1"))
            .Columns.Add(dgbGrid.Columns("QtyRQUM1"))
            .Columns.Add(dgbGrid.Columns("QtyBAUM1"))
        End With

        With _Band3
            .Caption = "Kế hoạch mua hàng"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("QtyPRUM1"))
            .Columns.Add(dgbGrid.Columns("QtyPOUM1"))
            .Columns.Add(dgbGrid.Columns("QtyUM1PRM"))
        End With

        With _Band4
            .Caption = "Kế hoạch sản xuất"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyMRUM1"))
            .Columns.Add(dgbGrid.Columns("QtyMOUM1"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MRM"))
        End With

        With _Band5
            .Caption = "Kế hoạch gia công"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyORUM1"))
            .Columns.Add(dgbGrid.Columns("QtyOOUM1"))
            .Columns.Add(dgbGrid.Columns("QtyUM1ORM"))
        End With

        Dim _Band6, _Band7, _Band8, _Band9, _Band10 As Libs.JS_HeaderBand
        _Band6 = New Libs.JS_HeaderBand
        _Band7 = New Libs.JS_HeaderBand
        _Band8 = New Libs.JS_HeaderBand
        _Band9 = New Libs.JS_HeaderBand
        _Band10 = New Libs.JS_HeaderBand

        With _Band6
            .Caption = "Đơn vị tính 2"

            .VisibleIndex = 3
            .Children.Add(_Band7)
            .Children.Add(_Band8)
            .Children.Add(_Band9)
            .Children.Add(_Band10)
        End With

        With _Band7
            .Caption = "Hoạch định"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("UMID2"))
            .Columns.Add(dgbGrid.Columns("QtyRQUM2"))
            .Columns.Add(dgbGrid.Columns("QtyBAUM2"))
        End With

        With _Band8
            .Caption = "Kế hoạch mua hàng"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("QtyPRUM2"))
            .Columns.Add(dgbGrid.Columns("QtyPOUM2"))
            .Columns.Add(dgbGrid.Columns("QtyUM2PRM"))
        End With

        With _Band9
            .Caption = "Kế hoạch sản xuất"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyMRUM2"))
            .Columns.Add(dgbGrid.Columns("QtyMOUM2"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MRM"))
        End With

        With _Band10
            .Caption = "Kế hoạch gia công"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyORUM2"))
            .Columns.Add(dgbGrid.Columns("QtyOOUM2"))
            .Columns.Add(dgbGrid.Columns("QtyUM2ORM"))
        End With


        Dim _Band11 As Libs.JS_HeaderBand
        _Band11 = New Libs.JS_HeaderBand

        With _Band11
            .Caption = "Sản phẩm lập kế hoạch"

            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim _Band12 As Libs.JS_HeaderBand
        _Band12 = New Libs.JS_HeaderBand

        With _Band12
            .Caption = "Thông tin khác"

            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SODate"))
            .Columns.Add(dgbGrid.Columns("MPDate"))
            .Columns.Add(dgbGrid.Columns("DevDateSO"))
            .Columns.Add(dgbGrid.Columns("DevDateMP"))
        End With

        ' Only the four top-level bands are added to the grid. The child bands reach it through
        ' their parents' Children collections.
        dgbGrid.Bands.Add(_Band1)
        dgbGrid.Bands.Add(_Band6)
        dgbGrid.Bands.Add(_Band11)
        dgbGrid.Bands.Add(_Band12)

        dgbGrid.BestFitColumns()

    End Sub
    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 shows the pivot, and 1 or any other value
    ''' shows the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each picker must save its selection successfully. The first one that fails stops the
        ' whole print before ParaFR is changed.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_MPListed1.DataSave() Then Exit Sub
        If Not AP_ItemRoot1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID : .ReportID = MenuAllow.MenuID
            ' BranchID is always sent empty. Branch scoping travels through IsBranch instead.
            .Date1 = AP_PeriodDate1.Date1 : .Date2 = AP_PeriodDate1.Date2 : .BranchID = ""
            .SOID = AP_SOListed1.Text : .MOID = AP_MPListed1.Text
            .CreatorID = AP_Creator1.Text
            .ProductID = AP_ItemRoot1.Text : .ItemID = AP_ItemListed1.Text
            .IsChecked = optMP.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is true only in grid mode, and it is passed to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMP.Value
            ' OptionText joins the selected-text summaries of every picker except the period date,
            ' in this order.
            .OptionText = AP_Branch1.TextSelected + AP_SOListed1.TextSelected +
            AP_MPListed1.TextSelected + AP_ItemRoot1.TextSelected + AP_ItemListed1.TextSelected + AP_Creator1.TextSelected
        End With
        _DataList = New DataTable
        ' When RunSP fails, the grid, pivot and report are all left untouched.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataList
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' When rows exist, the filter dock auto-hides to give the grid room. With no rows
                ' it stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim _clsPivot As New FR.FR_clsPivot()
                With _clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Name
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from the same JS_OutputName that
                    ' RunSP passes to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_MM_tmpMPtrial2]"
                End With
                FR.MenuFR.PivotShow(_clsPivot)
            Case Else
                FR.MenuFR.ReportShow(ParaFR)

        End Select
    End Sub
    ''' <summary>
    ''' Sends the ParaFR values to the procedure through the shared JS_SVR command object. It
    ''' returns True only when a table comes back. Any exception is shown in a message box and the
    ''' function returns False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim Run As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMPtrial"
                ' The command object is shared, so parameters from an earlier call are cleared
                ' before these are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                ' The procedure's @MPID is fed from the MOID field.
                .SqlParaAdd("@MPID", ParaFR.MOID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMP", ParaFR.iFilter)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataList = .ReturnDataTable()
            End With
            ' If ReturnDataTable yields Nothing, Run stays False and Print stops.
            If Not IsNothing(DataList) Then Run = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        Return Run
    End Function

#Region "Property"

    Private Property DataList() As DataTable
        Get
            Return _DataList
        End Get
        Set(ByVal _Value As DataTable)
            _DataList = _Value
        End Set
    End Property
    ''' <summary>
    ''' Public so another form can preset the filters and IsThrilldown before showing this one.
    ''' </summary>
    Public Property ParaFR() As Libs.JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal _Value As Libs.JS_ParaFR)
            _ParaFR = _Value
        End Set

    End Property

#End Region

#Region "Event Form Screen (Me...../ Các sự kiện trong Form sub Me_)"

    ''' <summary>
    ''' Activated fires on every activation. The IsThrilldown flag limits the automatic print to the
    ''' first activation after a drill-down request.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        ' The "<Listed>" marker in the incoming IDs becomes "%" in the picker text. The item,
        ' root-item and creator pickers are not restored and keep their current values.
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")
        optMP.Value = CByte(ParaFR.iFilter)
        optMP.IsChecked = ParaFR.IsChecked
        ' The flag is cleared before Print runs. A message box from RunSP can re-activate the
        ' form, and this stops it from printing again.
        ParaFR.IsThrilldown = False
        Print(CByte(ParaFR.iReturn))
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each picker gets the session, the menu, a list ID and a filter ID. The Except strings
        ' supply extra row filters for that picker's list.
        AP_Branch1.Listed.SessionID = ParaFR.SessionID : AP_Branch1.Listed.MenuID = MenuAllow.MenuID : AP_Branch1.Listed.ListID = "ADB" : AP_Branch1.Listed.FilterID = "ADB"
        AP_SOListed1.Listed.SessionID = ParaFR.SessionID : AP_SOListed1.Listed.MenuID = MenuAllow.MenuID : AP_SOListed1.Listed.ListID = "SO" : AP_SOListed1.Listed.FilterID = "SO" : AP_SOListed1.Listed.Except = "(iSOType>0)"
        AP_MPListed1.Listed.SessionID = ParaFR.SessionID : AP_MPListed1.Listed.MenuID = MenuAllow.MenuID : AP_MPListed1.Listed.ListID = "MP" : AP_MPListed1.Listed.FilterID = "MP" : AP_MPListed1.Listed.Except = ""
        AP_ItemRoot1.Listed.SessionID = ParaFR.SessionID : AP_ItemRoot1.Listed.MenuID = MenuAllow.MenuID : AP_ItemRoot1.Listed.ListID = "CLIR" : AP_ItemRoot1.Listed.FilterID = "CLI" : AP_ItemRoot1.Listed.Except = "(iItem IN (7,8))"
        AP_ItemListed1.Listed.SessionID = ParaFR.SessionID : AP_ItemListed1.Listed.MenuID = MenuAllow.MenuID : AP_ItemListed1.Listed.ListID = "CLI" : AP_ItemListed1.Listed.FilterID = "CLI" : AP_ItemListed1.Listed.Except = "(iItem NOT IN (0,3,4,5))"
        AP_Creator1.Listed.SessionID = ParaFR.SessionID : AP_Creator1.Listed.MenuID = MenuAllow.MenuID : AP_Creator1.Listed.ListID = "ADU" : AP_Creator1.Listed.FilterID = "ADU"

        ' The period dates are loaded before Grid runs. Grid does not depend on data.
        AP_PeriodDate1.DataLoad()
        Grid()
    End Sub

    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
    Private Sub JS_PrintBar1_ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    ''' <summary>
    ''' Only double-clicks on data rows are handled. Group rows have negative handles and are
    ''' ignored.
    ''' </summary>
    Private Sub dgvGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim _MenuAllow As New Libs.JS_MenuAllow()
        With _MenuAllow
            ' A double-click in the SOID column opens the SO entry for that row. A double-click on
            ' any other column opens the MP entry by MPID.
            If e.Column.FieldName.Equals("SOID") Then
                .MenuID = "SO"
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "SOID"))
            Else
                .MenuID = "MP"
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MPID"))
            End If
        End With
        AP.AP_Menu.MenuMdi(_MenuAllow)
    End Sub
    ''' <summary>
    ''' Paints overdue delivery dates. DateDiff counts the days from today to the cell's date. If
    ''' today is the 10th and the date is the 8th, the result is -2 and the cell turns tomato. The
    ''' same day gives 0 and the cell is not coloured.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim _DataRow As DataRow = dgbGrid.GetDataRow(e.RowHandle)

        ' The match is on the column's Name, not its FieldName, so the cell is painted only when
        ' the column name equals these strings.
        Select Case e.Column.Name
            Case "DevDateSO"
                If _DataRow("DevDateSO") Is DBNull.Value Then Exit Sub
                ' The SO date is coloured only when the row has a non-empty SODRowID. The MP date
                ' has no such check.
                If _DataRow("SODRowID").Equals("") Then Exit Sub
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
            Case "DevDateMP"
                If _DataRow("DevDateMP") Is DBNull.Value Then Exit Sub
                If DateDiff(DateInterval.Day, Today, CDate(e.CellValue)) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

#End Region

End Class
