' Builds a material report form. On load it sets up each filter list control, loads the period
' picker, lays out a read-only banded grid, and wires the print bar's three buttons to Print with
' modes 1, 2 and 3. Print stops unless every filter control accepts its data. It then copies the
' selections into ParaFR and calls RunSP, which sends them to the stored procedure MM_rptMaterialX
' and keeps the returned table in DataDetail. Mode 2 binds that table to the grid, mode 3 opens a
' pivot over a table whose name is built from JS_OutputName, and any other mode passes ParaFR to
' the report viewer.
Option Compare Text
Imports Welvotro.FR
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class MM_rptMaterialX
    ''' <summary>
    ''' Runs once from Me_Load, before any data is bound, so the grid's columns come only from the
    ''' saved layout. If that layout has none, AutoPopulateColumns is turned on and the method
    ''' returns before building bands, so the columns are created from the first DataSource.
    ''' </summary>
    Private Sub Grid()
        '==========================================================================================
        '                           Trình bày dữ liệu lên Grid
        '==========================================================================================
        dgcGrid.Dock = DockStyle.Fill
        '---------------------------------------------------------------------------------
        Dim Fm As New JS_BandedLayout
        With Fm
            ' The layout is tied to this menu's ID through GridID and applied to dgbGrid by
            ' Layout(), so the column check below sees its result.
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid

            .Layout()
        End With
        '---------------------------------------------------------------------------------
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The bands below look up their columns by name, so band setup is skipped when the layout
        ' gave no columns.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        Dim gbQty As New JS_HeaderBand
        With gbQty
            .Caption = "Số lượng"
            ' The VisibleIndex values 2 to 5 set the left-to-right order of the four bands added
            ' here.
            .VisibleIndex = 2

            ' The bands find their columns by field name, so these names must match the columns
            ' of the saved layout.
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1"))
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2"))
        End With

        Dim gbAmt As New JS_HeaderBand
        With gbAmt
            ' An empty caption gives the cost column a band with no header text.
            .Caption = ""
            .VisibleIndex = 3

            .Columns.Add(dgbGrid.Columns("CostAmt"))
        End With

        Dim gbActive As New JS_HeaderBand
        With gbActive
            .Caption = "Đơn - Lệnh"
            .VisibleIndex = 4

            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("StageName1"))
            .Columns.Add(dgbGrid.Columns("TransMO"))
            .Columns.Add(dgbGrid.Columns("MOID"))
            .Columns.Add(dgbGrid.Columns("FItemID"))
            .Columns.Add(dgbGrid.Columns("FColorID"))
            .Columns.Add(dgbGrid.Columns("FSizeID"))
        End With
        Dim gbTrans As New JS_HeaderBand
        With gbTrans
            .Caption = "Đơn hàng"
            .VisibleIndex = 5

            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With

        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Nguyên liệu"

        ' Bands are added only after their columns are assigned. With no data bound yet,
        ' BestFitColumns sizes the columns by their headers.
        dgbGrid.Bands.Add(gbQty)
        dgbGrid.Bands.Add(gbAmt)
        dgbGrid.Bands.Add(gbActive)
        dgbGrid.Bands.Add(gbTrans)
        dgbGrid.BestFitColumns()
    End Sub
    '========================================================================================
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Me_Load reads its SessionID for every list control, Print fills the filter fields, RunSP
    ''' sends them to the procedure, and the report mode passes the whole object to
    ''' MenuFR.ReportShow.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
    '========================================================================================
    Private Sub Print(ByVal _iReturn As Byte)
        ' Each filter control must pass DataSave in turn. The first one that returns False ends
        ' Print before ParaFR is touched or the procedure runs.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_MPListed1.DataSave Then Exit Sub
        If Not AP_MOListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_StageList1.DataSave Then Exit Sub
        If Not AP_RItemList.DataSave Then Exit Sub
        If Not AP_FItemList.DataSave Then Exit Sub
        If Not AP_MItemList.DataSave Then Exit Sub

        If Not AP_MFCreator.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = AP_Branch1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MOListed1.Text
            .StageID = AP_StageList1.Text
            .ObjectID = AP_ObjListed1.Text
            .ProductID = AP_RItemList.Text
            .ItemGrpID = AP_FItemList.Text
            .ItemID = AP_MItemList.Text
            .CreatorID = AP_MFCreator.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only when _iReturn is 2, the grid mode. It reaches the procedure as
            ' @IsReturn.
            .IsReturn = (_iReturn = 2)
            .iFilter = optTrans.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' OptionText joins each list control's TextSelected in this fixed order. The period
            ' dates and optTrans add nothing to it.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected _
                    + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected + AP_MOListed1.TextSelected _
                    + AP_RItemList.TextSelected + AP_FItemList.TextSelected + AP_StageList1.TextSelected _
                    + AP_MItemList.TextSelected + AP_MFCreator.TextSelected
        End With

        ' A new empty table means a failed RunSP leaves no rows from the previous call in
        ' DataDetail.
        DataDetail = New DataTable
        ' When RunSP returns False, nothing is shown; an exception is reported inside RunSP.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()

                tabGrid.SelectedTabPage = pageGrid
                ' When the run returned rows, the filter panel is set to auto-hide. With zero rows
                ' it stays visible so a new selection can be made.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim pv As New FR_clsPivot
                With pv
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as AB_frmCD gives AB_rptCD. A name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named "z" + JS_OutputName + "_MM_tmpMaterialX". For
                    ' example, an output name of Q gives SELECT * FROM [zQ_MM_tmpMaterialX]. The
                    ' same JS_OutputName was sent to the procedure as @OutputName in RunSP just
                    ' above.
                    .PivotStr = "SELECT * FROM [" & "z" & JS_Common.JS_OutputName & "_MM_tmpMaterialX]"
                End With
                MenuFR.PivotShow(pv)

            ' Mode 1 and any other value end here. DataDetail has been filled by RunSP, but only
            ' ParaFR is handed on.
            Case Else
                MenuFR.ReportShow(ParaFR)

        End Select

    End Sub
    ''' <summary>
    ''' Returns True only when no exception is raised and ReturnDataTable gives a table that is not
    ''' Nothing. An empty table still counts as success. The parameter list is cleared first so no
    ''' parameter from an earlier command on JS_SVR is sent again.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMaterialX"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)

                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' Some ParaFR names differ from the procedure parameters: ProductID goes to
                ' @RItemID, ItemGrpID to @FItemID, ItemID to @MItemID, and iFilter, taken from
                ' optTrans, goes to @iTrans.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MItemID", ParaFR.ItemID)

                .SqlParaAdd("@iTrans", ParaFR.iFilter)

                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If Not DataDetail Is Nothing Then
                RunSP = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Every list control gets the session, the menu ID, a ListID and a FilterID. Except strings,
    ''' where set, are passed as given. The three item lists share the FilterID "CLI" but have their
    ''' own ListID. AP_MItemList's Except names a different iItem set from the other two.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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
            .Listed.Except = ""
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
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsVendor=1) OR (IsDepartment=1))"
        End With
        With AP_StageList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLXMS"
            .Listed.FilterID = "CLXMS"
        End With
        With AP_RItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        '---------------------------------------------------------------------------------
        With AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_MItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (2,7,9))"
        End With
        With AP_MFCreator
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With
        ' The period picker is loaded here because Print later reads its Date1 and Date2 into
        ' ParaFR.
        AP_PeriodDate1.DataLoad()

        Grid()
        ' The handlers are attached after Grid() so the layout is in place before any print bar
        ' button can run Print.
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

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) _
    Handles dgbGrid.RowCellClick
        ' Only a double click (Clicks of 2 or more) on a data row acts. Negative row handles, such
        ' as group rows, are ignored.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim _MenuAllow As New JS_MenuAllow
        With _MenuAllow
            ' The row's TransID becomes the menu to open and its DocumentID the entry within it,
            ' so the result table must carry both fields for MenuMdi to open the source document.
            .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
            .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
        End With
        MenuMdi(_MenuAllow)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) _
    Handles dgbGrid.CustomDrawCell
    End Sub

End Class
