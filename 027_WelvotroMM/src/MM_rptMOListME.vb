' Builds a filtered production-order listing from a stored procedure and shows it as a banded
' grid, a pivot or a printed report. Load configures each picker control and the grid bands, and
' the three print-bar buttons call Print with modes 1, 2 or 3. Print checks every picker, copies
' the selections into ParaFR, runs RunSP and then dispatches on the mode. After a drill-down,
' Activated copies ParaFR back into the controls and reruns Print. Option Compare Text makes
' string comparisons and Replace in this file case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.AP

Public Class MM_rptMOListME
    ''' <summary>
    ''' Holds the latest stored-procedure result; Print replaces it on every run and binds it to the
    ''' grid only in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared in both directions: Print writes it, RunSP reads it, and Activated reads it back when
    ''' the drill-down flag is set; SessionID is read here but never assigned.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>
    ''' Loads the saved layout keyed by the menu ID, then groups the named columns into header
    ''' bands.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandedLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Turns on auto-population only when the saved layout supplied no columns, so an empty
            ' layout still shows the data's own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Without columns the name lookups below would find nothing, so no bands are built.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' VisibleIndex 2, 3 and 4 fix the order of the three added bands: quantities in both
        ' units, order info, then sales-order info.
        Dim _bandSoluongxuat As New JS_HeaderBand
        With _bandSoluongxuat
            .Caption = "Số lượng xuất"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim _bandInfoLSX As New JS_HeaderBand
        With _bandInfoLSX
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

        Dim _bandInfoSO As New JS_HeaderBand
        With _bandInfoSO
            .Caption = "Thông tin đơn hàng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("SODate"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With
        '******************************************************************************************************
        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"
        dgbGrid.Bands.Add(_bandSoluongxuat)
        dgbGrid.Bands.Add(_bandInfoLSX)
        dgbGrid.Bands.Add(_bandInfoSO)
        '******************************************************************************************************
        dgbGrid.BestFitColumns()
    End Sub
#Region "Print"

'Print
    Private Sub Print(ByVal _iReturn As Byte)
        ' A code of 12 or more characters in the MO picker resets the MO option to 0, which
        ' reaches the procedure as @iMO.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0
        ' Each picker must accept its input in turn; the first one that fails stops Print before
        ' ParaFR is touched.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub
        If Not AP_RootListed1.DataSave Then Exit Sub
        If Not AP_ProductListed1.DataSave Then Exit Sub
        If Not AP_MaterialListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub
        '*************************************************************
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is cleared, and RunSP does not send it, so branch selection reaches the
            ' procedure only through IsBranch.
            .BranchID = ""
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
            ' IsReturn is True only in grid mode 2; print and pivot runs send False.
            .IsReturn = (_iReturn = 2)
            .IsChecked = optMO.IsChecked
            '--------------------------------------------
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            '--------------------------------------------
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_MPListed1.TextSelected _
                        & AP_MOListed1.TextSelected & AP_StageList1.TextSelected & AP_RootListed1.TextSelected & AP_ProductListed1.TextSelected _
                        & AP_MaterialListed1.TextSelected & AP_Creator1.TextSelected
        End With
        '*************************************************************
        DataDetail = New DataTable
        ' RunSP shows any exception and returns False, so a failed call leaves DataDetail as
        ' the empty table above and no report is shown.
        If Not RunSP() Then Exit Sub
        '-------------------------------------------------------------
        Select Case _iReturn
            ' Mode 2 binds the result to the on-form grid.
            Case 2
                'Xem grid
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                'Xử lý ẩn DocckPanel khi có lệnh in
                If dgbGrid.RowCount > 0 Then
                    ' With rows present the filter panel auto-hides to give the grid room; with
                    ' none it stays open so the filters can be changed.
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            ' Mode 3 opens a pivot rather than the grid.
            Case 3
                '----------------------------------------------------
                ' Xem Pivot
                '----------------------------------------------------
                Dim rpt As New FR_clsPivot
                With rpt
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Derives the pivot file name from the form name; for MM_rptMOListME no "_frm"
                    ' occurs, so the name passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name uses the same JS_OutputName that RunSP sent as @OutputName,
                    ' so it only matches after RunSP has succeeded.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMOListME2]"
                End With
                MenuFR.PivotShow(rpt)
            Case Else
                ' Mode 1 (print) and any other value open the report with ParaFR.
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region
#Region "RunSP"
    ''' <summary>
    ''' Returns True only when the call finishes and returns a table; any exception is shown in a
    ''' message box and the result stays False.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOListME"
                ' Clears parameters left on JS_SVR by an earlier call before adding this call's
                ' set.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' The procedure's names differ from ParaFR's: ProductID goes to @RItemID,
                ' ItemGrpID to @FItemID, ItemID to @MItemID, iFilter to @iMO and iReport to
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
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Text)
        End Try
    End Function
#End Region
#Region "Event"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs only when a caller has set the drill-down flag; ordinary activations do nothing.
        If Not ParaFR.IsThrilldown Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        AP_MOListed1.Text = ParaFR.MOID
        AP_MPListed1.Text = ParaFR.MPID
        ' CByte throws an OverflowException if the stored value lies outside 0 to 255.
        optMO.Value = CByte(ParaFR.iFilter)
        optMO.IsChecked = ParaFR.IsChecked
        optTrans.Value = CByte(ParaFR.iReport)
        ' The flag is cleared before Print so that later activations do not rerun the report.
        ParaFR.IsThrilldown = False
        ' Reruns in the display mode the caller stored, so a drill-down opens in the same mode.
        Print(CByte(ParaFR.iReturn))
    End Sub
    ''' <summary>
    ''' Gives every picker the session, menu, list and filter IDs; Except, where set, is a condition
    ''' string that narrows the listed items.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(iSOType>0)"
        End With

        With AP_MPListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MP"
            .Listed.FilterID = "MP"
        End With

        With AP_MOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "MO"
            .Listed.FilterID = "MO"
            ' An empty Except leaves the MO list unfiltered.
            .Listed.Except = ""
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With

        With AP_RootListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            ' The root and product pickers share filter ID "CLI" but use different list IDs and
            ' different iItem exclusions.
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        With AP_ProductListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With

        With AP_MaterialListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLIM"
            .Listed.Except = "(iItem IN (2,7,9))"
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        ' Loads the period picker before Grid so its dates are ready for the first Print.
        AP_PeriodDate1.DataLoad()
        '*******************************************************************************************
        Grid()
        '*******************************************************************************************
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
        '*******************************************************************************************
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
    ''' A double-click on a data row opens the source document in its own menu.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Ignores single clicks.
        If e.Clicks <= 1 Then Exit Sub
        ' Negative row handles belong to group or other non-data rows, so only real data rows are
        ' handled.
        If e.RowHandle >= 0 Then
            Dim objMenu As New JS_MenuAllow
            With objMenu
                Select Case e.Column.FieldName
                    Case "SOID"
                        .MenuID = "SO"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                    Case "MPID"
                        .MenuID = "MP"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                    Case Else
                        ' Columns other than SOID and MPID open the order, using the row's TransID
                        ' as the menu and its MOID as the entry.
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                End Select
            End With
            AP_Menu.MenuMdi(objMenu)
        End If
    End Sub
#End Region
End Class
