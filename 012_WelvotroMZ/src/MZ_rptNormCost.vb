' Builds a cost report from filter pickers, shown as a printed report, an in-form banded grid or a
' pivot. Print copies the picker values into the shared ParaFR and calls RunSP, which runs the
' stored procedure and stores the rows in DataDetail. Load must run first, because it configures
' the pickers, builds the grid layout and attaches the print-bar handlers. Double-clicking a grid
' row reuses ParaFR to open a card for that row's item.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class MZ_rptNormCost
    Private Property DataDetail As DataTable = New DataTable
    ''' <summary>
    ''' SessionID is read from ParaFR but never assigned in this class, so the form's creator has to
    ''' set it before Load runs.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    ''' <summary>
    ''' Applies the layout stored under the menu ID. When that layout defines no columns, the method
    ''' stops early, and the grid builds its columns from the first bound data instead.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' The band code below looks up four named columns and the first two existing bands, so it
        ' needs a layout that already provides them.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim headerBand As New JS_HeaderBand
        With headerBand
            .Caption = "Giá thành đơn vị"
            ' Index 2 places the unit-cost band after the two existing bands.
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns.Item("UM1Name"))
            .Columns.Add(dgbGrid.Columns.Item("CostUM1"))
            .Columns.Add(dgbGrid.Columns.Item("UM2Name"))
            .Columns.Add(dgbGrid.Columns.Item("CostUM2"))
        End With

        dgbGrid.Bands.Item(0).Caption = "Sản phẩm"
        dgbGrid.Bands.Item(1).Caption = "Chi phí"
        dgbGrid.Bands.Add(headerBand)
    End Sub

    ''' <summary>
    ''' _iReturn comes from the print bar: 1 for a printed report, 2 for the grid, 3 for a pivot.
    ''' The pickers are saved in order, and the first failed save aborts before ParaFR changes.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave() Then Exit Sub
        If Not AP_ItemListed1.DataSave() Then Exit Sub
        If Not AP_ColorListed1.DataSave() Then Exit Sub
        If Not AP_SizeListed1.DataSave() Then Exit Sub

        With ParaFR
            .iReport = AP_Option21.ValueOpt
            .MenuID = MenuAllow.MenuID
            ' For example, option 1 under menu ID M gives "M.1".
            .ReportID = MenuAllow.MenuID & "." & .iReport
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID = AP_PeriodDate1.PeriodID
            .BranchID = AP_Branch1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsChecked = AP_Option21.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets this, so the stored procedure is told whether the form wants
            ' rows back through @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value
            .OptionText = AP_Branch1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected
        End With
        ' Resetting the table means a failed run cannot leave the previous result bound.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides when there are rows, and stays open on an empty
                ' result so the filters can be changed.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim pivot As New FR_clsPivot
                With pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form named "A_frm" gives the pivot file "A_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the table named from JS_OutputName, the same value RunSP
                    ' passes as @OutputName, so RunSP has to succeed first.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MZ_tmpNormCost2]"
                End With
                FR_MenuFR.PivotShow(pivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the server returns a table that is not Nothing.
    ''' </summary>
    Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MZ_rptNormCost"
                ' Clearing the parameters first stops values from an earlier call being sent
                ' again.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@PeriodID", ParaFR.PeriodID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)
                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@IsManu", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception is reported to the user here, and a failed call returns False.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Each picker is given the session, menu and its own list ID. The item group and item pickers
    ''' also get an exclusion filter. The color and size pickers are shown only when the setup
    ''' enables them.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
            .Listed.Except = "(IsLocked=0) AND (iItem>=7)"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(IsLocked=0) AND (iItem>=7)"
        End With
        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
            .Visible = JS_SetupAP.IsColor
        End With
        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()
        Grid()

        ' The handlers are attached only after Grid has run, so a click always finds the grid
        ' already laid out.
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

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A negative RowHandle means the click was not on a data row, so that case is skipped.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            ParaFR.iReturn = 2
            ' This overwrites the picker's ItemID in ParaFR with the clicked row's item. The next
            ' Print copies the picker value back.
            ParaFR.ItemID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "ItemID"))
            MZ_Print.MZ_NormCard(ParaFR)
        End If
    End Sub
End Class
