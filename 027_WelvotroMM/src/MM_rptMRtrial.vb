' Runs a material-request report: the filter pickers are validated and copied into ParaFR, and
' RunSP passes ParaFR to the MM_rptMRTrial stored procedure through JS_SVR. Print then shows the
' result one of three ways, chosen by a mode byte: 1 prints, 2 fills the banded grid and 3 opens a
' pivot. Me_Load sets up every picker, builds the grid bands and wires the print-bar buttons to
' those three modes. Me_Activated replays a drill-down request that another caller left in ParaFR.
' Grid double-clicks open the source document, and cell drawing marks overdue rows.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class MM_rptMRtrial
    ''' <summary>
    ''' Holds the latest RunSP result. Print replaces it with a new empty table before each run, and
    ''' grid mode binds it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared state. Print fills it, RunSP reads it as procedure parameters, and Me_Activated reads
    ''' drill-down values from it, so another form can preset it before this form activates.
    ''' </summary>
    Public Property ParaFR As New Libs.JS_ParaFR

    ''' <summary>
    ''' Applies the saved banded layout keyed by the menu ID, then groups layout columns into four
    ''' bands by field name.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill

        Dim BandedL As New JS_BandedLayout
        With BandedL
            .GridID = Me.MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With


        With dgbGrid
            ' Columns auto-populate only when the layout produced none, so an empty layout still
            ' shows data on first bind.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band code below looks up columns by field name, so it is skipped when there are no
        ' columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim aBand As New JS_HeaderBand
        With aBand
            .Caption = "Đơn vị tính 1"
            ' VisibleIndex values 2 to 5 fix the order of the four bands.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UMID1"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MR"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM1RM"))
        End With
        Dim bBand As New JS_HeaderBand
        With bBand
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UMID2"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MR"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM2RM"))
        End With

        Dim cBand As New JS_HeaderBand
        With cBand
            .Caption = "Sản phẩm lập kế hoạch"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim dBand As New JS_HeaderBand
        With dBand
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("MRDate"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
        End With

        dgbGrid.Bands.Add(aBand)
        dgbGrid.Bands.Add(bBand)
        dgbGrid.Bands.Add(cBand)
        dgbGrid.Bands.Add(dBand)

        dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Mode 1 prints, 2 shows the grid, 3 shows the pivot, and any other value falls through to
    ''' print.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        Dim Outp As Boolean


        ' Every picker must save successfully before its Text is read. The first failure stops
        ' without running the procedure.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub

        If AP_MRListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_ItemRoot1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        If AP_Creator1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is left empty; RunSP passes only IsBranch for branch scope.
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MRListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            ' "%" wildcards leave colour and size unfiltered.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = optMR.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode and reaches the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 1
            .iFilter = optMR.Value
            .iReport = optTrans.Value
            ' Joins each picker's TextSelected in this order, with no separator.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected &
                AP_SOListed1.TextSelected & AP_MPListed1.TextSelected &
                AP_MRListed1.TextSelected & AP_StageList1.TextSelected &
                AP_ItemRoot1.TextSelected & AP_ItemListed1.TextSelected &
                AP_Creator1.TextSelected
        End With

        DataDetail = New DataTable
        ' A False result means RunSP already reported an error or got no table, so nothing is
        ' shown.
        Outp = RunSP()
        If Outp = False Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to free space. With none, it stays
                ' visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3 'Pivot
                Dim PivotL As New FR.FR_clsPivot
                With PivotL
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name. For example, "X_frmY" becomes
                    ' "X_rptY", and a name without "_frm" passes unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table the procedure was told to write through @OutputName. For
                    ' example, an OutputName of "ABC" gives [zABC_MM_tmpMRTrial2], so this relies
                    ' on the RunSP call just above.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMRTrial2]"
                End With
                FR.MenuFR.PivotShow(PivotL)
            Case Else 'Print
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Sends every ParaFR filter as a stored-procedure parameter and returns True whenever a table
    ''' comes back, even an empty one.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim IsResult As Boolean = False
        ' Any exception is shown in a message box here and the function returns False, so callers
        ' stop.
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMRTrial"

                ' JS_SVR is shared, so parameters from its previous command are cleared first.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                ' The MR selection is carried in ParaFR.MOID and sent as @MRID.
                .SqlParaAdd("@MRID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' ParaFR.ProductID holds the planned-item root and is sent as @RItemID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                ' iFilter comes from optMR and iReport from optTrans.
                .SqlParaAdd("@iMR", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)

                ' The optMR check state is sent as @IsBal.
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                ' Lets the procedure name its output table, which pivot mode later selects from.
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With

            If Not (DataDetail Is Nothing) Then IsResult = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return IsResult
    End Function

    ''' <summary>
    ''' Runs on every activation but acts only when a drill-down is pending in ParaFR.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        With ParaFR
            If .IsThrilldown = False Then Return

            AP_Branch1.Text = .BranchID
            AP_Branch1.IsBranch = .IsBranch
            AP_PeriodDate1.PeriodID = .PeriodID
            AP_PeriodDate1.Date1 = .Date1
            AP_PeriodDate1.Date2 = .Date2

            ' A "<Listed>" token becomes the "%" wildcard. For example, "<Listed>" alone becomes
            ' "%".
            AP_SOListed1.Text = Replace(.SOID, "<Listed>", "%")
            AP_MPListed1.Text = Replace(.MPID, "<Listed>", "%")
            AP_MRListed1.Text = Replace(.MOID, "<Listed>", "%")

            ' Only these pickers and options are restored. The other pickers keep whatever they
            ' already hold.
            optTrans.Value = .iReport
            optMR.IsChecked = .IsChecked
            optMR.Value = .iFilter

            ' The flag is cleared before Print, so the next activation does not run the report
            ' again.
            .IsThrilldown = False
            Print(.iReturn)
        End With
    End Sub
    ''' <summary>
    ''' Points each picker at the session and menu, with its own list and filter IDs, before the
    ''' grid and button handlers are set up.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            ' The Except expression is passed to the picker as text.
            .Listed.Except = "(iSOType>0)"
        End With
        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With

        With AP_MRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "MR"
            .Listed.FilterID = "MR"
            .Listed.Except = ""
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With
        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With
        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        ' The period control loads its data before the grid is built.
        AP_PeriodDate1.DataLoad()
        Grid()
        ' The buttons are wired here, so they do nothing until the form has loaded.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Reacts only to double-clicks on data rows; negative handles, such as group rows, are
    ''' ignored.
    ''' </summary>
    Private Sub dgvGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        Dim MenuL As Libs.JS_MenuAllow
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                MenuL = New Libs.JS_MenuAllow
                With MenuL
                    ' The SOID and MPID columns open their own documents. Any other column opens
                    ' the menu named in the row's TransID, with MRID as the entry.
                    If e.Column.FieldName.Equals("SOID") Then
                        .MenuID = "SO"
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "SOID"))
                    ElseIf e.Column.FieldName.Equals("MPID") Then
                        .MenuID = "MP"
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MPID"))
                    Else
                        .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                        .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "MRID"))
                    End If
                End With
                AP.AP_Menu.MenuMdi(MenuL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours cells in the column named "DevDate"; the match is on the column's Name, not its
    ''' FieldName.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        Dim aDrow As DataRow

        If e.Column Is Nothing Then
            Exit Sub
        End If

        If e.RowHandle < 0 Then
            Exit Sub
        End If

        Select Case e.Column.Name
            Case "DevDate"
                aDrow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with no remaining quantity in unit 1 are left uncolored.
                If aDrow("QtyUM1RM") <= 0 Then Exit Sub
                ' DateDiff is negative only when DevDate is before today. A date of yesterday
                ' gives -1 and is coloured; today gives 0 and is not. Both colours are set so any
                ' gradient stays solid.
                If DateDiff(DateInterval.Day, Today, CDate(aDrow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
