' Runs an inventory export report from a set of filter controls and shows the result as a report,
' a grid or a pivot. Me_Load configures the nine filter lists, builds the grid and wires the print
' bar's four events. ClickBef marks the sender "Deny" when all eight non-branch filters are "%".
' Print validates the filters, fills ParaFR and calls RunSP, which runs the stored procedure into
' DataDetail, then picks the output mode. Double-clicking a grid row opens that row's document.
Option Compare Text
Imports Welvotro.Libs
Public Class IM_rpt72Export
    ''' <summary>
    ''' Holds the last RunSP result, and Print binds it to the grid in mode 2.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is never assigned in this class, but Me_Load and RunSP both read it from this
    ''' object.
    ''' </summary>
    Property ParaFR As New JS_ParaFR
#Region "Load"
#Region "Grid"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        'Tạo cột và hiển thị lưới
        Dim fCol As New JS_BandLayout
        With fCol
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        'Hiện cột ko lập trình , Khóa ghi, nếu 0 cột thì cho hiện
        dgbGrid.OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
        dgbGrid.OptionsBehavior.ReadOnly = True
        ' Default range runs from JS_CurrentDate to the server's date.
        AP_DateTime1.Date1 = JS_Common.JS_CurrentDate
        AP_DateTime1.Date2 = AP.Func.AP_SvrDate()
    End Sub
#End Region
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
#End Region
    ''' <summary>
    ''' iReturn picks the output: 2 for grid, 3 for pivot, anything else for report (ClickPrint
    ''' passes 1). IsReturn is True only for the grid.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        'Đơn vị
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_TransListed.DataSave = False Then Exit Sub
        If AP_ObjList1.DataSave = False Then Exit Sub
        If AP_StoreListed1.DataSave = False Then Exit Sub
        If AP_Local1.DataSave = False Then Exit Sub
        If AP_ItemGrpListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_UserListed1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .ObjectID = AP_ObjList1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_Local1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .SOID = AP_SOListed1.Text
            .CreatorID = AP_UserListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            .IsReturn = IIf(iReturn = 2, True, False)
            .CanPrt = MenuAllow.IsPrt
            ' The order here differs from the assignments above: user text comes before
            ' sales-order text.
            .OptionText = AP_Branch1.TextSelected + AP_TransListed.TextSelected + AP_ObjList1.TextSelected + AP_StoreListed1.TextSelected + AP_Local1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_UserListed1.TextSelected + AP_SOListed1.TextSelected  'Mô tả điều kiện lọc dữ liệu
        End With
        ' Reset first, so a run whose procedure throws leaves an empty table, not the previous
        ' rows.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' Auto-hides the filter panel only when rows came back, so an empty result keeps
                ' the filters visible.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim objPivot As New FR.FR_clsPivot
                With objPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "IM_frm72Export" gives the file name
                    ' "IM_rpt72Export".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name embeds JS_OutputName, the same value RunSP sends as
                    ' @OutputName. For an output name "A1" this reads [zA1_IM_tmp72Export].
                    .PivotStr = "SELECT * FROM [z" + JS_Common.JS_OutputName + "_IM_tmp72Export]"
                End With
                FR.FR_MenuFR.PivotShow(objPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure returns a table; any exception is shown to the user and
    ''' yields False.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Starts as False, so an exception or a Nothing table both return False.
        RunSP = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt72Export"
                ' JS_SVR is shared through JS_Common, so earlier parameters are cleared before
                ' this call adds its own.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                ' Tells the procedure whether the call comes from grid mode (True) or from report
                ' or pivot (False).
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)

                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' An empty but non-Nothing table still counts as success.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' Every filter list gets the same session and menu plus its own list and filter code, and some
    ''' get an Except condition that narrows the list.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Khai báo trước AP_Branch
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' Limits the transaction list to rows matching (IsInventory=1).
            .Listed.Except = "(IsInventory=1)"
        End With
        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_Local1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        With AP_UserListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With
        'Load grid
        IniGrid()
        ' Handlers are attached here rather than with Handles, so they exist only after Load has
        ' run once.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickBef(sender As Object, e As EventArgs)
        JS_Common.JS_ErrorPro.Clear()
        ' The branch filter is not part of this test. With every other filter at "%", the run is
        ' denied whatever branch is chosen. String.Equals is ordinal, so Option Compare Text does
        ' not apply to it.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") AndAlso AP_Local1.Text.Equals("%") AndAlso AP_SOListed1.Text.Equals("%") AndAlso AP_TransListed.Text.Equals("%") AndAlso AP_ObjList1.Text.Equals("%") AndAlso AP_UserListed1.Text.Equals("%") Then
            ' The same alert text is put on all eight filters, so the user sees that any one of
            ' them may be narrowed.
            Dim fMsg As String = AP.Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(fMsg)
            AP_ItemListed1.IsErrorValidate(fMsg)
            AP_StoreListed1.IsErrorValidate(fMsg)
            AP_Local1.IsErrorValidate(fMsg)
            AP_SOListed1.IsErrorValidate(fMsg)
            AP_TransListed.IsErrorValidate(fMsg)
            AP_ObjList1.IsErrorValidate(fMsg)
            AP_UserListed1.IsErrorValidate(fMsg)
            ' sender is Object, so this is a late-bound Tag assignment on whatever raised
            ' ClickBef.
            sender.Tag = "Deny"
        End If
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
#Region "Double click grid"
    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Clicks above 1 limits this to double-clicks. Negative row handles, such as DevExpress
        ' group rows, are ignored.
        If e.Clicks > 1 Then
            If e.RowHandle < 0 Then Exit Sub
            Dim fMenu As New JS_MenuAllow
            With fMenu
                ' The result set's TransID column is used as the menu to open, and DocumentID as
                ' the entry within it. Both columns must exist in DataDetail.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            AP.AP_Menu.MenuMdi(fMenu)
        End If
    End Sub
#End Region
End Class
