' Collects report filters from list pickers, a period picker and two option controls, checks each
' picker, copies the choices into ParaFR, and runs a stored procedure whose result table goes into
' DataDetail. Print then uses that table in one of three ways, chosen by the print-bar button: it
' binds the table to the banded grid, opens a pivot over an output table named from JS_OutputName,
' or passes ParaFR to the report viewer. Load configures the pickers and builds the grid bands.
' Activation replays a drill-down request held in ParaFR. Double-clicking a grid cell opens the
' linked document through AP_Menu.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.Utils

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class MM_rptMOListMU : Inherits JS_Form
#Region " Variables & Properties "
    ''' <summary>
    ''' Holds the latest procedure result. Print replaces it with an empty table before each run,
    ''' and RunSP then overwrites it.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared parameter object. Print fills it from the controls, RunSP reads it as procedure
    ''' parameters, the report viewer receives it, and Me_Activated reads drill-down values from it.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region " Data Grid "
    ''' <summary>
    ''' Applies the layout saved for this menu ID. It then groups named columns under three extra
    ''' header bands, but only when that layout produced columns.
    ''' </summary>
    Private Sub Grid()
        'Xác lập cơ bản
        dgcGrid.Dock = DockStyle.Fill

        'Tạo khung Grid
        Dim oBand3 As New JS_BandedLayout
        With oBand3
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-populate is on only when the layout created no columns, so in that case the
            ' first bind generates columns from the data source.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up columns by field name, so they are built only when the layout
        ' already supplied columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim oGrpUM As New JS_HeaderBand
        With oGrpUM
            .Caption = "Số lượng sử dụng"
            ' Visible indexes 2, 3 and 4 set the order of the three added bands relative to one
            ' another.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim oGrpMO As New JS_HeaderBand
        With oGrpMO
            .Caption = "Thông tin lệnh"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("MODate"))
            .Columns.Add(dgbGrid.Columns("TransID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
            .Columns.Add(dgbGrid.Columns("FItemID"))
            .Columns.Add(dgbGrid.Columns("FItemName1"))
            .Columns.Add(dgbGrid.Columns("FColorID"))
            .Columns.Add(dgbGrid.Columns("FSizeID"))
        End With

        Dim oGrpVch As New JS_HeaderBand
        With oGrpVch
            .Caption = "Thông tin đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SODate"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        ' The fixed and scroll bands come from the banded grid itself, so only their captions are
        ' set here.
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"

        dgbGrid.Bands.Add(oGrpUM)
        dgbGrid.Bands.Add(oGrpMO)
        dgbGrid.Bands.Add(oGrpVch)

        dgbGrid.BestFitColumns()
    End Sub
#End Region

#Region " Print Preview "
    ''' <summary>
    ''' _iReturn picks the output: 2 binds the grid, 3 opens a pivot, and any other value, including
    ''' 1, goes to the printer.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' When the MO picker text is 12 or more characters, optMO is forced to 0 before it is
        ' copied into iFilter, overriding the user's option.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' Each picker must save in turn, and the first failure ends Print before ParaFR is
        ' changed, so the previous parameters stay intact.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then Exit Sub
        If Not AP_MPListed1.DataSave() Then Exit Sub
        If Not AP_MOListed1.DataSave() Then Exit Sub
        If Not AP_ObjListed1.DataSave() Then Exit Sub
        If Not AP_StageList1.DataSave() Then Exit Sub
        If Not AP_RootListed1.DataSave() Then Exit Sub
        If Not AP_ProductListed1.DataSave() Then Exit Sub
        If Not AP_MaterialListed1.DataSave() Then Exit Sub
        If Not AP_Creator1.DataSave() Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is cleared. RunSP does not send it, and the branch choice reaches the
            ' procedure only through IsBranch.
            .BranchID = String.Empty

            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemGrpID = AP_ProductListed1.Text
            .ItemID = AP_MaterialListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for grid output. It is sent to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .IsChecked = optMO.IsChecked
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value

            ' Joins each picker's selected text in a fixed order, branch first and creator last,
            ' with no separators added here.
            .OptionText = AP_Branch1.TextSelected _
                        & AP_ObjListed1.TextSelected _
                        & AP_SOListed1.TextSelected _
                        & AP_MPListed1.TextSelected _
                        & AP_MOListed1.TextSelected _
                        & AP_StageList1.TextSelected _
                        & AP_RootListed1.TextSelected _
                        & AP_ProductListed1.TextSelected _
                        & AP_MaterialListed1.TextSelected _
                        & AP_Creator1.TextSelected
        End With
        ' The old table is dropped before the query. If RunSP fails, the method exits and the
        ' grid keeps its earlier data source.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2 'Grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter dock panel hides when rows came back and reappears on an empty
                ' result.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim oPiv As New FR.FR_clsPivot
                With oPiv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name. For example, "MM_frmMOListMU"
                    ' becomes "MM_rptMOListMU", and a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads from a table named after JS_OutputName, which RunSP also passes as
                    ' @OutputName. For example, an output name "ABC" gives [zABC_MM_tmpMOListMU2].
                    .PivotStr = "SELECT * " _
                              & "FROM [z" & JS_OutputName & "_MM_tmpMOListMU2]"

                End With
                FR.MenuFR.PivotShow(oPiv)
            Case Else 'Printer
                ' The printer path uses ParaFR as Print filled it, not DataDetail.
                FR.MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Runs the report procedure and stores its result in DataDetail. Any exception is caught and
    ''' its message is shown, and callers see only False. True means a non-null table came back, even if it has
    ''' no rows.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False

        Try
            ' Uses the shared server object, so its parameters are cleared first and none are left
            ' over from an earlier command.
            Dim oSqlSvr As JS_SqlSvr = JS_SVR
            With oSqlSvr

                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOListMU"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' Property and parameter names differ here: ProductID goes to @RItemID, ItemGrpID
                ' to @FItemID and ItemID to @MItemID. Below, iFilter goes to @iMO and iReport to
                ' @iTrans.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                DataDetail = .ReturnDataTable
            End With

            If Not DataDetail Is Nothing Then bReturn = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function
#End Region

#Region " Event Handles "
    ''' <summary>
    ''' Runs on every activation but acts only when a caller set IsThrilldown. The controls are set
    ''' first because Print reads its parameters back from the controls, not from ParaFR.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ParaFR.IsThrilldown Then
            AP_Branch1.Text = ParaFR.BranchID
            AP_Branch1.IsBranch = ParaFR.IsBranch
            AP_PeriodDate1.PeriodID = ParaFR.PeriodID
            AP_PeriodDate1.Date1 = ParaFR.Date1
            AP_PeriodDate1.Date2 = ParaFR.Date2
            AP_SOListed1.Text = ParaFR.SOID
            AP_MOListed1.Text = ParaFR.MOID

            AP_MPListed1.Text = ParaFR.MPID
            optMO.Value = ParaFR.iFilter
            optMO.IsChecked = ParaFR.IsChecked
            optTrans.Value = ParaFR.iReport
            ' The flag is cleared before Print, so later activations do not replay the drill-down,
            ' even if Print exits early.
            ParaFR.IsThrilldown = False
            Print(ParaFR.iReturn)
        End If
    End Sub

    ''' <summary>
    ''' Sets each picker's session, menu, list ID, filter ID and, for some pickers, an Except
    ''' expression. It then loads the period, builds the grid and wires the print-bar buttons.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADB"
                .FilterID = "ADB"
            End With
        End With
        With AP_SOListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "SO"
                .FilterID = "SO"
                ' The Except strings are passed as written, as filter expressions over each list's
                ' columns.
                .Except = "(iSOType>0)"
            End With
        End With
        With AP_MPListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "MP"
                .FilterID = "MP"
            End With
        End With
        With AP_MOListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "MO"
                .FilterID = "MO"
                .Except = ""
            End With
        End With

        With AP_ObjListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLO"
                .FilterID = "CLO"
                .Except = "((IsDepartment=1) OR (IsVendor=1))"
            End With
        End With

        With AP_Creator1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "ADU"
                .FilterID = "ADU"
            End With
        End With

        With AP_StageList1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLXMS"
                .FilterID = "CLXMS"
            End With
        End With

        With AP_RootListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIR"
                ' The root and product pickers share FilterID "CLI" but use different list IDs and
                ' Except expressions.
                .FilterID = "CLI"
                .Except = "(iItem IN (7,8))"
            End With
        End With

        With AP_ProductListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIF"
                .FilterID = "CLI"
                .Except = "(iItem IN (7,8,9))"
            End With
        End With

        With AP_MaterialListed1
            With .Listed
                .SessionID = ParaFR.SessionID
                .MenuID = MenuAllow.MenuID
                .ListID = "CLIM"
                .FilterID = "CLIM"
                .Except = "(iItem IN (2,7,9))"
            End With
        End With

        AP_PeriodDate1.DataLoad()
        Grid()
        ' Handlers are attached in Load, once per form instance. All three buttons route into
        ' Print with a different output code.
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

    ''' <summary>
    ''' Acts only on a double-click and ignores negative row handles, which are not data rows.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub
            Dim oMenu As New JS_MenuAllow
            With oMenu
                ' Under Option Compare Text this Select Case matches field names without regard to
                ' case. SOID and MPID open fixed menus. MOID takes its menu ID from the row's
                ' TransID. Any other column opens the row's TransGA menu with its DocumentID.
                Select Case e.Column.FieldName
                    Case "SOID"
                        .MenuID = "SO"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                    Case "MPID"
                        .MenuID = "MP"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                    Case "MOID"
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                    Case Else
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransGA")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End Select
            End With
            ' Hands the menu ID and entry ID to AP_Menu.MenuMdi, which opens the target.
            AP_Menu.MenuMdi(oMenu)
        End If
    End Sub
#End Region

End Class
