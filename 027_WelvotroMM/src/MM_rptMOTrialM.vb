' Runs a filtered report through a stored procedure and shows the result as a printed report, a
' banded on-screen grid or a pivot. Print checks each lookup control, copies the filter values
' into ParaFR, then calls RunSP, which sends ParaFR to the MM_rptMOTrialM procedure and keeps the
' returned table in DataDetail. The three print-bar buttons call Print with 1, 2 or 3 to choose
' the output. Grid builds the column bands once at load, and Me_Activated replays a drill-down by
' loading ParaFR into the filters before calling Print. Option Compare Text makes string
' comparisons case-insensitive, including the Select Case on field names in dgbGrid_RowCellClick.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.HR
Imports Welvotro.SVR
Public Class MM_rptMOTrialM
    Inherits JS_Form
    ''' <summary>
    ''' Print replaces this table on every run, and RunSP then fills it. It is bound to the grid
    ''' only in grid mode (2).
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        ' The banded layout is keyed by this menu's ID. Whether dgbGrid holds any columns after
        ' this call decides the rest of the method.
        Dim Layout As New JS_BandedLayout With {.GridID = MenuAllow.MenuID, .BandedGrid = dgbGrid}
        Layout.Layout()

        With dgbGrid
            ' When the layout brings no columns, the view builds its columns from the first data
            ' source it is given.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look columns up by field name, so they are built only when columns
        ' already exist. Grid runs once, from Me_Load. If the view starts with no columns, the
        ' auto-built columns stay without bands for the whole session.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim bdU1 As New JS_HeaderBand
        Dim bdQU1 As New JS_HeaderBand
        Dim bdCAU1 As New JS_HeaderBand
        With bdU1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            ' The two child bands sit under the unit-1 band. Their VisibleIndex values 0 and 1 set
            ' their order inside this parent, not among the top-level bands.
            .Children.Add(bdQU1)
            .Children.Add(bdCAU1)
        End With

        With bdQU1
            .Caption = "Tình trạng cấp nguyên liệu"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("QtyUM1MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM1ML"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MET"))
            .Columns.Add(dgbGrid.Columns("QtyUM1OR"))
        End With

        With bdCAU1
            .Caption = "Tình trạng sử dụng nguyên liệu"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("QtyUM1MA"))
            .Columns.Add(dgbGrid.Columns("QtyUM1ME"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MM"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MI"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MF"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MD"))
        End With

        ' This mirrors the unit-1 block over the QtyUM2 columns and sits at top-level position 3,
        ' right after the unit-1 band at 2.
        Dim bdU2 As New JS_HeaderBand
        Dim bdQU2 As New JS_HeaderBand
        Dim bdCAU2 As New JS_HeaderBand
        With bdU2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Children.Add(bdQU2)
            .Children.Add(bdCAU2)
        End With

        With bdQU2
            .Caption = "Tình trạng cấp nguyên liệu"
            .VisibleIndex = 0
            .Columns.Add(dgbGrid.Columns("QtyUM2MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM2ML"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MET"))
            .Columns.Add(dgbGrid.Columns("QtyUM2OR"))
        End With

        With bdCAU2
            .Caption = "Tình trạng sử dụng nguyên liệu"
            .VisibleIndex = 1
            .Columns.Add(dgbGrid.Columns("QtyUM2MA"))
            .Columns.Add(dgbGrid.Columns("QtyUM2ME"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MM"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MI"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MF"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MD"))
        End With

        Dim bdFItem As New JS_HeaderBand
        With bdFItem
            .Caption = "Sản phảm sản xuất"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("FItemID"))
            .Columns.Add(dgbGrid.Columns("FItemName"))
            .Columns.Add(dgbGrid.Columns("FColorID"))
            .Columns.Add(dgbGrid.Columns("FSizeID"))
        End With

        Dim bdSO As New JS_HeaderBand
        With bdSO
            .Caption = "Đơn hàng"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("SODate"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        Dim bdOther As New JS_HeaderBand
        With bdOther
            .Caption = "Thông tin thêm"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
        End With

        ' The captions are set on the view's existing fixed and scroll bands. The five bands added
        ' below come after them, ordered by the VisibleIndex values 2 to 6.
        dgbGrid.BandFixed.Caption = "Lệnh sản xuất"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"
        dgbGrid.Bands.Add(bdU1)
        dgbGrid.Bands.Add(bdU2)
        dgbGrid.Bands.Add(bdFItem)
        dgbGrid.Bands.Add(bdSO)
        dgbGrid.Bands.Add(bdOther)

        dgbGrid.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Being public, this can be set from outside before the form activates. Me_Activated reads
    ''' IsThrilldown and the filter values from it, and Print then overwrites most fields from the
    ''' controls.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
    ''' <summary>
    ''' _iReturn selects the output: 1 is the printed report, 2 is the grid and 3 is the pivot. The
    ''' stored procedure runs for every mode.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' A 12-character or longer MO text resets optMO to 0 before its value is copied into
        ' iFilter.
        If AP_MOListed1.Text.Length >= 12 Then optMO.Value = 0

        ' The checks run in this order, and the first control whose DataSave returns False ends
        ' Print. In that case ParaFR is left unchanged and the procedure is not run.
        If AP_Branch1.DataSave() = False Then Exit Sub
        If AP_SOListed1.DataSave() = False Then Exit Sub
        If AP_MPListed1.DataSave() = False Then Exit Sub
        If AP_MOListed1.DataSave() = False Then Exit Sub
        If AP_ObjListed1.DataSave() = False Then Exit Sub
        If AP_StageList1.DataSave() = False Then Exit Sub
        If AP_RootListed1.DataSave() = False Then Exit Sub
        If AP_ItemListed1.DataSave() = False Then Exit Sub
        If AP_Creator1.DataSave() = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is always sent empty here. The branch choice still reaches the report
            ' through IsBranch and the first part of OptionText.
            .BranchID = ""
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_RootListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' This is True only in grid mode and goes to the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .IsChecked = optMO.IsChecked
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optMO.Value
            .iReport = optTrans.Value
            ' The nine selection texts are joined in a fixed order: branch, object, SO, MP, MO,
            ' stage, root item, item, creator. This differs from the order of the DataSave checks
            ' above.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected + AP_MOListed1.TextSelected + AP_StageList1.TextSelected + AP_RootListed1.TextSelected + AP_ItemListed1.TextSelected + AP_Creator1.TextSelected
        End With

        ' DataDetail is reset before the call, so if RunSP throws, DataDetail remains this new
        ' empty table rather than holding the previous result.
        DataDetail = New DataTable
        'Chay SP
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid

                ' After a grid run, the filter panel auto-hides when there are rows and stays
                ' visible when the result is empty.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim _Pivot As New FR_clsPivot
                With _Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name is the form's Name with "_frm" replaced by "_rpt".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same JS_OutputName that RunSP
                    ' passes as @OutputName. For example, an output name "A" gives
                    ' [zA_MM_tmpMOTrialM2]. It does not read DataDetail.
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_MM_tmpMOTrialM2]"
                End With
                MenuFR.PivotShow(_Pivot)
            Case Else
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when a table came back. Any exception is shown in a message and returns
    ''' False, so Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRunSQL As Boolean = False
        Try

            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMOTrialM"

                ' Parameters are cleared first because every call adds the full set again on
                ' JS_Common.JS_SVR.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' Several ParaFR names differ from the parameter names. ProductID goes to
                ' @RItemID, ItemID to @MItemID, iFilter to @iMO, iReport to @iTrans and IsChecked
                ' to @IsBal.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMO", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBal", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With

            If DataDetail IsNot Nothing Then bRunSQL = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bRunSQL
    End Function
    ''' <summary>
    ''' Activated fires each time the form gains focus, so this method acts only while IsThrilldown
    ''' is True. Only the branch, period, SO, MO, MP and the two option filters are restored. The
    ''' other lookups keep their current text, and Print reads them from the controls.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Thrill down page
        If ParaFR.IsThrilldown = False Then Exit Sub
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

        ' The flag is cleared before Print runs, so a later activation of the form does not run
        ' the drill-down a second time.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
        'Trả lại ParaFR.IsThrilldown = False sau khi xử lý việc Thrilldown trong Activated
    End Sub
    ''' <summary>
    ''' Each lookup is given the session, the menu, and a list and filter ID. Some also get an
    ''' Except filter expression. The root-item and material-item lookups share filter ID "CLI" but
    ''' use different list IDs and Except clauses.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(iSOType>0)"
        End With

        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
        End With

        With AP_MOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MO"
            .FilterID = "MO"
            .Except = ""
        End With

        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With

        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        With AP_StageList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS"
            .FilterID = "CLXMS"
        End With

        With AP_RootListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIR"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8))"
        End With

        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIM"
            .FilterID = "CLI"
            .Except = "(iItem IN (2,7,9))"
        End With

        AP_PeriodDate1.DataLoad()

        ' Grid runs before any data is bound, so the column check inside it sees only the columns
        ' the saved layout produced.
        Grid()

        ' The handlers are attached here, which means the print-bar buttons call Print only after
        ' the lookups and the grid have been set up.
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

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows act here. Group rows in the grid view have negative row
        ' handles, so they are skipped.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim pMenu As New JS_MenuAllow
            With pMenu
                ' A click on the SOID column opens the SO menu with that row's SOID, and a click
                ' on MPID opens the MP menu. Any other column opens the menu named in the row's
                ' TransID, with the row's MOID as the entry.
                Select Case e.Column.FieldName
                    Case "SOID"
                        .MenuID = "SO"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
                    Case "MPID"
                        .MenuID = "MP"
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
                    Case Else
                        .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                        .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MOID")
                End Select
            End With
            AP_Menu.MenuMdi(pMenu)
        End If
    End Sub
End Class
