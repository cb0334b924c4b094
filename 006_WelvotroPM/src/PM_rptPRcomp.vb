' A report form that collects filter choices from lookup controls, runs the PM_rptPRcomp stored
' procedure, and shows the rows as a grid, a pivot or a printed report. At load, IniForm sets up
' the grid layout and the lookups. The print bar handlers call Print with mode 1, 2 or 3. Print
' saves each lookup, copies the choices into the shared ParaFR object, fills DataDetail through
' RunSP, and then branches on the mode. Option Compare Text makes the Select Case matches on
' column names in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class PM_rptPRcomp

    Private Sub IniForm()
        dgcGrid.Dock = DockStyle.Fill

        ' The saved band layout for this menu ID is applied first, so the column count checked
        ' just below reflects that layout.
        Dim oBandFrms As New JS_BandLayout
        With oBandFrms
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are only generated from the data source when the layout supplied none. With
            ' a saved layout, only its columns are shown.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        ' The framework record for transaction "PC" supplies the default value of the optPR filter
        ' option, which later goes to the procedure as @iPC.
        Dim sFramework As New AP_clsFramework With {.TransID = "PC"}
        With sFramework
            .DataLoad()
            optPR.Value = .vPrintStatus()
        End With

        ' Each lookup gets the same session and menu ID, so its saved selection is tied to this
        ' report. Only ListID, FilterID and Except differ between them.
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_CreatorList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            ' Except narrows the creator list to rows where IsLocked is 0.
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = ""
        End With
        With AP_PRListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PR"
            .Listed.FilterID = "PR"
            .Listed.Except = ""
        End With
        With AP_PCListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "PC"
            .Listed.FilterID = "PC"
            .Listed.Except = ""
        End With

        'Sản phẩm
        With AP_RItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
        End With

        'Mặt hàng
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        'Màu
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            ' When colors are disabled in setup, the lookup is hidden, but its Text is still
            ' passed to ParaFR and the procedure.
            .Visible = JS_Common.JS_SetupAP.IsColor
        End With

        'Size
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_Common.JS_SetupAP.IsSize
        End With

    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 shows the grid, 3 shows the pivot, and 1 or any other value
    ''' opens the printed report. The first lookup whose DataSave returns False stops the run before
    ''' ParaFR is touched.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        'Lưu giá trị control trên form
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_CreatorList.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_PRListed1.DataSave = False Then Exit Sub
        If AP_PCListed1.DataSave = False Then Exit Sub
        If AP_RItemListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_ColorListed1.DataSave = False Then Exit Sub
        If AP_SizeListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .AccountID = AP_PCListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_PRListed1.Text
            ' The PC lookup's text is written to both AccountID and EntryID. RunSP reads only
            ' EntryID, as @PCID.
            .EntryID = AP_PCListed1.Text
            .CreatorID = AP_CreatorList.Text
            .ProductID = AP_RItemListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode, and it reaches the procedure as @IsReturn.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optPR.Value
            .iData = 1
            ' The selection texts are joined in this order, which is not the DataSave order: the
            ' creator comes after SO and PR.
            .OptionText = AP_Branch1.TextSelected _
                        & AP_SOListed1.TextSelected _
                        & AP_PRListed1.TextSelected _
                        & AP_CreatorList.TextSelected _
                        & AP_PCListed1.TextSelected _
                        & AP_RItemListed1.TextSelected _
                        & AP_ItemListed1.TextSelected _
                        & AP_ColorListed1.TextSelected _
                        & AP_SizeListed1.TextSelected
        End With
        DataDetail = New DataTable

        ' A failed run leaves the grid, pivot and report untouched.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                'Hiển thị dữ liệu và layout
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' With rows present, the filter panel auto-hides to give the grid room. With no
                ' rows, it stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DockVisibility.Visible
                End If

            Case 3
                ' Show Pivot
                Dim sPivot As New FR_clsPivot
                With sPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form Name, with "_frm" replaced by
                    ' "_rpt". For example, a name "PM_frmX" gives "PM_rptX", while a name without
                    ' "_frm" is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name is built from JS_OutputName, the same
                    ' value RunSP sends as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_PM_tmpPRcomp2]"
                End With
                FR_MenuFR.PivotShow(sPivot)

            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the procedure yields a table, even an empty one, and stores that table in
    ''' DataDetail for Print.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "PM_rptPRcomp"
                ' Clearing first keeps parameters from an earlier command on the same JS_SVR
                ' object out of this call.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                ' Parameter names differ from the ParaFR fields: @PRID takes MPID, @PCID takes
                ' EntryID, @RItemID takes ProductID, and @iPC takes iFilter.
                .SqlParaAdd("@PRID", ParaFR.MPID)
                .SqlParaAdd("@PCID", ParaFR.EntryID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iPC", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' An empty table still counts as success. Only Nothing, or any exception caught below,
            ' makes this False, and then Print stops without showing a report.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            ' The error is shown to the user, and RunSP stays False because it was set that way at
            ' the start.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#Region "Form Standards"
    ''' <summary>
    ''' Holds the rows of the last run and is bound to the grid in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' A single color helper is reused for every EntryID cell draw, and its properties are reset on
    ''' each call.
    ''' </summary>
    Private Property AColor As New AP_iColor

    ''' <summary>
    ''' Public so a caller can fill in drill-down values, including IsThrilldown and iReturn, before
    ''' the form is activated.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#End Region

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. The flag limits the drill-down replay
        ' to the first activation after a caller sets it.
        If ParaFR.IsThrilldown = False Then Exit Sub

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2
        AP_PCListed1.Text = ParaFR.EntryID
        optPR.Value = ParaFR.iFilter
        ' The flag is cleared before Print runs, so later activations do not run the report again.
        ParaFR.IsThrilldown = False

        ' The output mode comes from the caller through ParaFR.iReturn instead of from a print bar
        ' button.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AP_PeriodDate1.DataLoad()
        IniForm()

        ' The print bar buttons map to Print modes: ClickPrint sends 1, ClickGrid sends 2 and
        ' ClickPivot sends 3.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

#Region "Grid Events"

    ''' <summary>
    ''' A double-click on a data row opens the source document. The EntryID and EntryDate columns
    ''' open the PC entry for that row, and every other column opens the PR document named in the
    ''' row's PRID.
    ''' </summary>
    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        If e.Clicks > 1 Then
            ' Negative row handles are group or special rows, which have no document to open.
            If e.RowHandle >= 0 Then
                Dim sMenuAllow As New JS_MenuAllow
                With sMenuAllow
                    Select Case e.Column.Name
                        Case "EntryID", "EntryDate"
                            .MenuID = "PC"
                            .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "EntryID")
                        Case Else
                            .MenuID = "PR"
                            .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "PRID")
                    End Select
                End With
                Call AP_Menu.MenuMdi(sMenuAllow)
            End If
        End If
    End Sub
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Skips group and header rows, which have no DataRow to read.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            ' EntryID cells are colored by AP_iColor according to the row's iColor value.
            Case "EntryID"
                With AColor
                    .GridBand = dgbGrid
                    .Cell = e
                    .ColorCol = "EntryID"
                    .ValueCol = "iColor"
                    .DrawColor()
                End With
            ' Only the vendor group whose number matches iVendorGet is tinted. For example,
            ' iVendorGet = 2 turns Unit2Cost, Vendor2ID and Vendor2Name AliceBlue, while the
            ' groups for vendors 1 and 3 keep their default look.
            Case "Unit1Cost", "Vendor1ID", "Vendor1Name"
                Dim Row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If Row("iVendorGet") <> 1 Then Exit Sub
                ' Both gradient colors are set to the same value so the cell fills with one solid
                ' color.
                e.Appearance.BackColor = Color.AliceBlue
                e.Appearance.BackColor2 = Color.AliceBlue
            Case "Unit2Cost", "Vendor2ID", "Vendor2Name"
                Dim Row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If Row("iVendorGet") <> 2 Then Exit Sub
                e.Appearance.BackColor = Color.AliceBlue
                e.Appearance.BackColor2 = Color.AliceBlue
            Case "Unit3Cost", "Vendor3ID", "Vendor3Name"
                Dim Row As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                If Row("iVendorGet") <> 3 Then Exit Sub
                e.Appearance.BackColor = Color.AliceBlue
                e.Appearance.BackColor2 = Color.AliceBlue
        End Select


    End Sub

#End Region

End Class
