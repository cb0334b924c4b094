' Runs a filtered report over a date period and shows the result as a report, a banded grid or a
' pivot. Load sets up the branch, object and entry filter lists, applies the grid layout and then
' wires the print bar's three buttons. Each button calls Print with a mode; Print checks the
' filters, copies them into ParaFR and calls RunSP, which runs the stored procedure into
' DataDetail. The pivot then reads a server table that the procedure run is expected to have
' written under JS_OutputName.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CB_rptDPTrial : Inherits JS_Form
    ''' <summary>
    ''' Holds the rows from the last RunSP call; Print replaces it with an empty table before each
    ''' run.
    ''' </summary>
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Grid Layout"
    ''' <summary>
    ''' Applies the saved banded layout for this menu, then groups the named columns into three
    ''' extra bands after the fixed and scroll bands.
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill

        Dim obj As New JS_BandedLayout
        With obj
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        ' Auto-populate is turned on only when the layout produced no columns, so a saved column
        ' set is never replaced by the data source's columns.
        dgbGrid.OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbGrid.Columns.Count <= 0, True, False), Boolean)
        dgbGrid.OptionsBehavior.ReadOnly = True
        ' With no columns yet, the named columns for the bands do not exist, so band setup is
        ' skipped.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim objHB1 As New JS_HeaderBand
        With objHB1
            .Caption = "Tiền hạch toán"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("BaseAmtDP"))
            .Columns.Add(dgbGrid.Columns("BaseAmtCP"))
            .Columns.Add(dgbGrid.Columns("BaseAmtRM"))
        End With

        Dim objHB2 As New JS_HeaderBand
        With objHB2
            .Caption = "Tiền ngoại tệ"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("OrglID"))
            .Columns.Add(dgbGrid.Columns("OrglRate"))
            .Columns.Add(dgbGrid.Columns("OrglAmtDP"))
            .Columns.Add(dgbGrid.Columns("OrglAmtCP"))
            .Columns.Add(dgbGrid.Columns("OrglAmtRM"))
        End With

        Dim objHB3 As New JS_HeaderBand
        With objHB3
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
            .Columns.Add(dgbGrid.Columns("CreatedDate"))
        End With

        dgbGrid.BandFixed.Caption = "Đối tượng"
        dgbGrid.BandScroll.Caption = "Đề xuất chi"
        dgbGrid.Bands.Add(objHB1)
        dgbGrid.Bands.Add(objHB2)
        dgbGrid.Bands.Add(objHB3)
        dgbGrid.BestFitColumns()

    End Sub

    ''' <summary>
    ''' A double-click on a data row opens that row's DocumentID under menu "DP"; negative row
    ''' handles (group rows and similar) are ignored.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick

        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub

            Dim MenuAllow As New JS_MenuAllow
            With MenuAllow
                .MenuID = "DP"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With

            AP_Menu.MenuMdi(MenuAllow)
        End If

    End Sub

    ''' <summary>
    ''' Colours the RequireDate and BaseAmtRM cells of rows that still have a positive BaseAmtRM and
    ''' whose RequireDate is before today.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell

        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "RequireDate", "BaseAmtRM"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If (dr("BaseAmtRM") <= 0) Then Exit Sub

                ' DateDiff(Day, Today, d) is d minus today, so with today the 10th and RequireDate
                ' the 8th it gives -2 and the cell turns tomato; the 10th itself gives 0 and stays
                ' plain.
                If DateDiff(DateInterval.Day, Today, dr("RequireDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select

    End Sub

#End Region

#Region "RUN"

    ''' <summary>
    ''' _iReturn selects the output: 2 is the grid, 3 is the pivot, and any other value (1 from
    ''' ClickPrint) is the printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Stops before running anything if any filter control's DataSave returns False.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjectListed1.DataSave Then Exit Sub
        If Not AP_DPListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .ObjectID = AP_ObjectListed1.Text
            .EntryID = AP_DPListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only for grid mode and is passed to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)

            .CanPrt = MenuAllow.IsPrt

            ' The optDP choice reaches the procedure as @iPR.
            .iFilter = optDP.Value
            .iData = 1
            .iReport = 0
            .OptionText = AP_Branch1.TextSelected & AP_ObjectListed1.TextSelected & AP_DPListed1.TextSelected
        End With

        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Xem Lưới
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' An empty grid keeps the filter panel open so the user can change filters;
                ' otherwise the panel auto-hides to give the grid room.
                If (dgbGrid.RowCount > 0) Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Xem Pivot
                Dim PivotFR As New FR_clsPivot
                With PivotFR
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named from JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_CB_tmpDPTrial2]"
                End With

                MenuFR.PivotShow(PivotFR)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the procedure call yields a non-Nothing table; any exception is shown
    ''' in a message box and the result stays False.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CB_rptDPTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                ' The entry filter from ParaFR.EntryID is sent as @PRID.
                .SqlParaAdd("@PRID", ParaFR.EntryID)
                .SqlParaAdd("@iPR", ParaFR.iFilter)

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
    ''' Binds each filter list to the session and menu; the entry list uses list "PR" with filter
    ''' "DP" and an Except expression on TransID.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_ObjectListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
        End With

        With AP_DPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "DP"
            .Listed.Except = "(TransID='DP')"
        End With

        AP_PeriodDate1.DataLoad()

        ' The layout is applied here, before the print bar handlers are attached, so it is in
        ' place before the first run.
        Grid()

        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' ClickPrint, ClickGrid and ClickPivot map the print bar buttons to modes 1, 2 and 3 of Print.
    ''' </summary>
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
