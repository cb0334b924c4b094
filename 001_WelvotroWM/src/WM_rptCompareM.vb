Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

''' <summary>
''' Comparison: for each sales order, the material norm of the order beside the norm of what
''' was invoiced against it, by customer (option 1) or for one order (option 2).
''' The other WM reports are this screen over their own procedure (ProcName), with the filters
''' that it takes (Paras).
''' </summary>
Public Class WM_rptCompareM
    Private Property DataDetail As New DataTable
    Public Property ParaFR As New JS_ParaFR
    ''' <summary>The report's procedure; the pivot reads z&lt;OutputName&gt;_WM_tmp&lt;name after WM_rpt&gt;2.</summary>
    Protected Property ProcName As String = "WM_rptCompareM"
    ''' <summary>The procedure's parameters after @ObjectID, top down: each shows its box, iReport the option.</summary>
    Protected Property Paras As String() = {"SOID", "ItemID", "iReport"}
    ''' <summary>Whether a double click on a row opens its document.</summary>
    Protected Property IsDrill As Boolean = True
    Private Function Box(ByVal Para As String) As AP_ucPrintListed
        Select Case Para
            Case "SOID" : Return AP_SOListed1
            Case "StaffID" : Return AP_Staff1
            Case "StoreID" : Return AP_StoreListed1
            Case "ItemGrpID" : Return AP_ItemGrpListed1
            Case "ProductID" : Return AP_ProductListed1
            Case "ItemID" : Return AP_ItemListed1
        End Select
        Return Nothing
    End Function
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
        Dim IsOption As Boolean = Paras.Contains("iReport")
        If IsOption AndAlso AP_Option21.Value = 2 Then
            If AP_SOListed1.IsErrorValidate("") Then Exit Sub
        End If
        ' Every selector must pass DataSave before ParaFR is filled; the first failure stops the run.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        For Each p In Paras
            If Box(p) IsNot Nothing AndAlso Not Box(p).DataSave Then Exit Sub
        Next
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            If IsOption Then
                .iReport = AP_Option21.Value
                ' One report layout per mode, e.g. menu "X" with iReport 2 gives "X.2".
                .ReportID = MenuAllow.MenuID & "." & .iReport.ToString
            End If
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2
            .BranchID = AP_Branch1.Text
            .ObjectID = AP_ObjListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid view (2) asks the procedure to return rows; print and pivot read its table.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 1
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected
            For Each p In Paras.Where(Function(x) Box(x) IsNot Nothing)
                CallByName(ParaFR, p, CallType.Let, Box(p).Text)
                .OptionText &= Box(p).TextSelected
            Next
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
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_WM_tmp" & Mid(ProcName, 7) & "2]"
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
                .SqlText = ProcName
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                For Each p In Paras
                    .SqlParaAdd("@" & p, CallByName(ParaFR, p, CallType.Get))
                Next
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
        With AP_Staff1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLOE"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ProductListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((IsLocked=0) AND (iItem IN (7,8)))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIM"
            .Listed.FilterID = "CLI"
            .Listed.Except = "((iItem IN (2,7,9)) AND (IsLocked=0))"
        End With
        AP_Option21.Visible = Paras.Contains("iReport")
        For Each p In {"SOID", "StaffID", "StoreID", "ItemGrpID", "ProductID", "ItemID"}
            Box(p).Visible = Paras.Contains(p)
        Next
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
        If IsDrill AndAlso e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim _Allow As New JS_MenuAllow
            With _Allow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(_Allow)
        End If
    End Sub
End Class
