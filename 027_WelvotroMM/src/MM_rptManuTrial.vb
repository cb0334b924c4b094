' Drives a report on manufacturing trials. On load, the form configures the filter pickers, loads
' the period, sets the unit box to "KG", builds the banded grid and connects the three print-bar
' buttons. Each button calls Print with a mode. Print checks every picker, copies their values
' into the shared ParaFR, and then calls RunSP, which passes ParaFR to the stored procedure and
' fills DataDetail. Mode 2 shows DataDetail in the grid, mode 3 opens a pivot over a table whose
' name comes from JS_OutputName, and any other mode sends ParaFR to the report viewer.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls

Public Class MM_rptManuTrial
#Region "Design"
    ''' <summary>
    ''' Applies the layout saved under this menu's ID to the banded view, then groups named columns
    ''' into five header bands. The fixed and scroll bands are only renamed.
    ''' </summary>
    Private Sub Grid()

        dgcGrid.Dock = DockStyle.Fill
        Dim oLayout As New Libs.JS_BandedLayout
        With oLayout
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Auto-populate is on only when the layout supplied no columns, so a saved column set
            ' is kept when DataDetail is bound. Without a layout, binding creates columns from the
            ' procedure's result.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' With no columns yet there is nothing to put into bands, so the method stops before any
        ' band is built and later auto-created columns get no bands.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub
        ' The bands below look up columns by name, so the saved layout must supply QtyUMM,
        ' QtyUMF, QtyUMS, QtyUMD, ProPer, ScrapPer, LostPer, SOID, MPID, RItemID, RColorID and
        ' RSizeID.
        Dim bandRawData As New Libs.JS_HeaderBand
        With bandRawData
            .Caption = "Đầu vào"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("QtyUMM"))
        End With
        Dim bandProQty As New Libs.JS_HeaderBand
        With bandProQty
            .Caption = "Đầu ra"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyUMF"))
            .Columns.Add(dgbGrid.Columns("QtyUMS"))
        End With
        Dim bandQty As New Libs.JS_HeaderBand
        With bandQty
            .Caption = "Số lượng"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("QtyUMD"))
        End With
        Dim bandPer As New Libs.JS_HeaderBand
        With bandPer
            .Caption = "Tỉ lệ (%)"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("ProPer"))
            .Columns.Add(dgbGrid.Columns("ScrapPer"))
            .Columns.Add(dgbGrid.Columns("LostPer"))
        End With
        Dim bandSOID As New Libs.JS_HeaderBand
        With bandSOID
            .Caption = "Đơn hàng"
            .VisibleIndex = 6
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("RItemID"))
            .Columns.Add(dgbGrid.Columns("RColorID"))
            .Columns.Add(dgbGrid.Columns("RSizeID"))
        End With


        dgbGrid.BandFixed.Caption = "Đơn/Lệnh SX/GC"
        dgbGrid.BandScroll.Caption = "Sản phẩm"
        dgbGrid.Bands.Add(bandRawData)
        dgbGrid.Bands.Add(bandProQty)
        dgbGrid.Bands.Add(bandQty)
        dgbGrid.Bands.Add(bandPer)
        dgbGrid.Bands.Add(bandSOID)

        ' Runs after the bands are added so widths are fitted to the final header arrangement.
        dgbGrid.BestFitColumns()

    End Sub
#End Region

#Region "DUT "

    Public Property ParaFR As New Libs.JS_ParaFR

    ''' <summary>
    ''' _iReturn picks the output: 2 is the grid, 3 is the pivot, and any other value goes to the
    ''' report viewer. If any picker's DataSave returns False, the method returns before ParaFR is
    ''' changed.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)

        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub
        If AP_MOListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_RItemList.DataSave = False Then Exit Sub
        If AP_FItemList.DataSave = False Then Exit Sub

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
            ' ItemGrpID and ItemID both take the AP_FItemList text, and RunSP sends only ItemID,
            ' as @FItemID.
            .ItemGrpID = AP_FItemList.Text
            .ItemID = AP_FItemList.Text
            .EntryID = txtUMID.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, so the procedure gets @IsReturn = True only when rows are to
            ' be shown in the grid.
            .IsReturn = 2 = _iReturn
            .iFilter = optTrans.Value
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins each picker's TextSelected in a fixed order; no separator is added here.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected +
                            AP_SOListed1.TextSelected + AP_MPListed1.TextSelected +
                            AP_MOListed1.TextSelected + AP_RItemList.TextSelected +
                            AP_FItemList.TextSelected + AP_StageList1.TextSelected
        End With

        ' Reset first so a later failed call cannot leave this run looking like it holds the
        ' earlier result.
        DataDetail = New DataTable
        ' RunSP shows any exception to the user and returns False, so a failed call ends here
        ' and the previous grid contents stay on screen.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With rows, the filter panel auto-hides to free space for the grid. With none, it
                ' stays open so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If

            Case 3
                Dim oPivot As New FR.FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Takes the form name with "_frm" replaced by "_rpt"; for example, a name
                    ' "MM_frmX" gives "MM_rptX", and a name without "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table instead of DataDetail; with JS_OutputName "A" the
                    ' query is SELECT * FROM [zA_MM_tmpManuTrial].
                    .PivotStr = "SELECT * FROM [z" + Libs.JS_Common.JS_OutputName + "_MM_tmpManuTrial]"
                End With
                FR.MenuFR.PivotShow(oPivot)
            Case Else

                FR.MenuFR.ReportShow(ParaFR)

        End Select
    End Sub
#End Region

#Region "DATA "

    Private Property DataDetail As New DataTable

    ''' <summary>
    ''' Clears the shared JS_SVR parameters first so values from an earlier command on that object
    ''' do not carry over, then sends every filter. Returns True whenever a table comes back, even
    ''' an empty one; Print handles the empty case through RowCount.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bReturn As Boolean = False
        Try
            With Libs.JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptManuTrial"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                ' Parameter names differ from ParaFR: ProductID is sent as @RItemID, ItemID as
                ' @FItemID and EntryID, the unit box text, as @UMID.
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@UMID", ParaFR.EntryID)
                ' iFilter holds optTrans.Value, set in Print.
                .SqlParaAdd("@iTrans", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then bReturn = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bReturn
    End Function

#End Region

#Region "GROUPBOX "

    ''' <summary>
    ''' Each picker gets the session, the menu, a ListID and a FilterID. Where an Except expression
    ''' is given it is handed to the picker's list as a condition on columns such as IsVendor,
    ''' IsDepartment or iItem.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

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
            .Listed.Except = ""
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
            ' The two item pickers share FilterID "CLI" but use different ListIDs, so each has its
            ' own list under the same filter.
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        With AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With


        AP_PeriodDate1.DataLoad()

        txtUMID.Text = "KG"

        ' Builds the grid only after the pickers and the period are set up.
        Grid()

        ' The handlers are added here, and each one passes a fixed mode to Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        ' Mode 1 has no Case of its own in Print, so it goes to the report viewer.
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Print(3)
    End Sub


#End Region

End Class
