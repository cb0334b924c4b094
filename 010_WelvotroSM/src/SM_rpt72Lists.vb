' Builds an order list report from filters chosen on the form and shows the result as a printed
' report, a grid or a pivot. IniForm runs on Load and sets up the grid, the five list pickers and
' the option groups. Print copies the filters into ParaFR, and RunSP sends them to the
' SM_rpt72Lists stored procedure. Print is started by the print bar buttons, or by Activated when
' a caller sets ParaFR for drill-down. Grid rows then open the order entry on double-click, or an
' entry panel through the tab header button. Option Compare Text makes string comparisons in this
' file ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class SM_rpt72Lists
    Inherits JS_Form


    ''' <summary>
    ''' Public so a caller can fill it before showing the form, for example for drill-down. Print
    ''' overwrites most of its fields on every run.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Replaced on every Print and filled by RunSP; the grid binds to it in grid mode.
    ''' </summary>
    Private Property ListData As New DataTable
    ''' <summary>
    ''' Rights for the "SO" menu, loaded in Me_Load, not this form's MenuAllow. The double-click
    ''' handler opens entries with them.
    ''' </summary>
    Private Property Allow As New JS_MenuAllow
    ''' <summary>
    ''' One instance is reused for every cell drawn by dgbGrid_CustomDrawCell.
    ''' </summary>
    Private Property iColor As New AP_iColor

#Region "Initial Form"
    Private Sub IniForm()

        With dgcGrid
            .Dock = DockStyle.Fill
            .CellHintCol1 = "CellHint"
            .CellHintCol2 = "ItemName1"
        End With
        
        ' The saved band layout for this menu is applied before the read-only settings.
        Dim oBand As New JS_BandLayout
        With oBand
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are built from the data only when the layout supplied none, so a saved
            ' layout keeps control of which columns show.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        dgbGrid.HideBand()

        ' Each picker gets the session and menu ID. Except narrows the list: customers need
        ' IsCustomer=1, staff IsEmployee=1, orders IsParent=0, items unlocked with iItem 7 or 8.
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With
        
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "(IsCustomer=1)"
        End With
        With AP_StaffListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            ' The staff list has its own ListID but shares the "CLO" filter set with the customer
            ' list.
            .ListID = "CLOS"
            .FilterID = "CLO"
            .Except = "(IsEmployee=1)"
        End With
        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(IsParent=0)"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
            .Except = "((IsLocked=0) AND (iItem IN (7,8)))"
        End With
        
        ' The three option groups reach the procedure as @iSO, @iApp and @iObject through
        ' ParaFR.iFilter, iData and iReport. They default to 2, 2 and 1.
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .ItemAdd(4, "Có thay đổi thông tin", "Đơn hàng (đang mở) có thay đổi thông tin")
            .ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
            .Columns = 2
            .Value = 2
        End With
        
        With optApp
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Lấy tất cả đơn")
            .ItemAdd(2, "Đã duyệt", "Lấy đơn đã duyệt")
            .ItemAdd(3, "Chưa duyệt", "Lấy đơn chưa duyệt")
            .Value = 2
        End With
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
        
        ' The default range runs from the start of today to the current time.
        With AP_DateTime1
            .Date1 = Today
            .Date2 = Now
        End With
    End Sub
#End Region

    ''' <summary>
    ''' iReturn selects the output: 1 printed report, 2 grid, 3 pivot.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)

        ' Each picker must save its selection; the first failure stops Print before ParaFR is
        ' changed.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StaffListed1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            ' Branch is not sent as an ID. Only the IsBranch flag from the branch picker reaches
            ' the procedure.
            .BranchID = ""
            .ObjectID = AP_ObjListed1.Text
            .StaffID = AP_StaffListed1.Text
            .SOID = AP_SOListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only in grid mode, and passed to the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iData = optApp.Value
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' Joins the selected-text captions of all five pickers into one description line.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_StaffListed1.TextSelected _
                & AP_SOListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        
        ' If RunSP raises an error, ListData stays an empty table rather than the previous result.
        ListData = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                dgcGrid.DataSource = ListData
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so it stays open on an
                ' empty result.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR_clsPivot
                With oPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form name, for example "SM_frm72Lists"
                    ' becomes "SM_rpt72Lists".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the work table named from JS_OutputName, the same value RunSP sends as
                    ' @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp72Lists]"
                End With
                FR_MenuFR.PivotShow(oPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and returns False, so Print stops.
    ''' </summary>
    Public Function RunSP() As Boolean

        ' Stays False unless the procedure returns a table; parameters come from ParaFR as Print
        ' just set it.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt72Lists"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iApp", ParaFR.iData)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ListData = .ReturnDataTable()
            End With
            ' A non-null table counts as success even when it has zero rows.
            If ListData Is Nothing = False Then RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#Region "Event"
    
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires on every activation; only a pending drill-down request goes further.
        If ParaFR.IsThrilldown = False Then Exit Sub

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_DateTime1.Date1 = ParaFR.Date1
        AP_DateTime1.Date2 = ParaFR.Date2
        AP_SOListed1.Text = ParaFR.SOID
        optSO.Value = ParaFR.iFilter
        optObj.Value = ParaFR.iReport
        
        ' The flag is cleared before Print, so later activations do not run the report again.
        ParaFR.IsThrilldown = False
        ' Uses the output mode the caller stored in ParaFR.iReturn.
        Print(ParaFR.iReturn)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' IniForm must run first so the pickers have their session and menu IDs before any Print.
        IniForm()

        With Allow
            .MenuID = "SO"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With

        ' The print bar buttons map to Print modes 1, 2 and 3.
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

#Region "Grid Event"

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        ' For each cell, iColor colours the OrderID column from the row's iColor value.
        With iColor
            .GridBand = dgbGrid
            .Cell = e
            .ColorCol = "OrderID"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Acts only on a double-click on a data row; negative row handles are group rows.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Dim sColName As String = e.Column.Name
        ' Opens the order whose ID is in the clicked row, using the "SO" rights loaded in Me_Load.
        Allow.EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "OrderID")
        AP_Menu.MenuMdi(Allow)

    End Sub
#End Region

    Private Sub tabGrid_CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles tabGrid.CustomHeaderButtonClick
        ' Runs only when this form's menu has the IsAP right.
        If MenuAllow.IsAP = False Then Exit Sub
        Dim avRow AS DataRow = dgbGrid.GetDataRow(dgbGrid.FocusedRowHandle)
        ' Does nothing when no data row is focused, such as on a group row or an empty grid.
        If avRow Is Nothing = True Then Exit Sub
        
        ' This local ParaFR hides the form's property, so the form's report parameters stay
        ' unchanged.
        Dim ParaFR As New JS_ParaFR
        With ParaFR
            .MenuID = "SO"
            .OptionText = "Đơn hàng"
            .BranchID = avRow("BranchID")
            .MRowID = avRow("MRowID")
            .SessionID = ""
        End With
        Func.AP_ShowEntryPanel(ParaFR, dgcGrid)
    End Sub

#End Region
End Class
