Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Differences: the same comparison as WM_rptCompareM, keeping only the materials whose
''' invoiced quantity or cost differs from the order's norm.
''' </summary>
Public Class WM_rptCompareF
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are generated from the data only when the saved band layout gave none.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal _iReturn As Byte)
        ' By-order mode needs one order picked; in the other mode the order box is disabled and
        ' not checked.
        If AP_Option21.Value = 2 Then
            If AP_SOListed1.IsErrorValidate("") Then Exit Sub
        End If
        ' Every selector must pass DataSave before ParaFR is filled; the first failure stops the run.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .iReport = AP_Option21.Value
            ' One report layout per mode, e.g. menu "X" with iReport 2 gives "X.2".
            .ReportID = MenuAllow.MenuID & "." & .iReport.ToString
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid view (2) asks the procedure to return rows; print and pivot read its table.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The options panel hides only when rows came back.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The procedure fills this table under the same JS_OutputName that RunSP passes.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_WM_tmpCompareF2]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Returns False when the call throws or gives no table; Print then shows nothing.
    ''' </summary>
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "WM_rptCompareF"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iReport", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
        End Try
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Every selector shares ParaFR's SessionID, so the procedure reads their picks under it.
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "((IsLocked=0) AND (IsCustomer=1))"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            ' By-order mode takes a single order.
            .Listed.IsMultiSelect = False
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((iItem IN (2,7,9)) AND (IsLocked=0))"
        End With
        AP_PeriodDate1.DataLoad()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub AP_Option21_ValueChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles AP_Option21.ValueChanged
        AP_SOListed1.Enabled = (AP_Option21.Value = 2)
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
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' A double click on a data row opens its document; group rows have negative handles.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _Allow As New JS_MenuAllow
            With _Allow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(_Allow)
        End If
    End Sub
End Class
