' Runs a filtered report from the choices in six list pickers, a period date picker and a shift
' option. Print gathers these choices into ParaFR and runs the YP_rpt32Flexo stored procedure. It
' then shows the result in one of three modes: the standard report, two grids, or a pivot. The
' grids and the pivot read work tables whose names are built from JS_OutputName, so they only show
' fresh data after RunSP succeeds. Me_Load must configure the pickers, grid layouts and print bar
' handlers before any button can reach Print.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class YP_rpt32Flexo
    ''' <summary>
    ''' Holds the item rows last read by DataLoad, bound to dgcItem; each grid run replaces it.
    ''' </summary>
    Private Property ItemData As New DataTable
    Private Property EmpData As New DataTable
    ''' <summary>
    ''' Shared by Me_Load, Print and RunSP; Me_Load and RunSP read its SessionID, and Print fills
    ''' the filter fields that RunSP passes on.
    ''' </summary>
    Property ParaFR As New JS_ParaFR

    ' Khởi tạo Lưới
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        dgcEmp.Dock = DockStyle.Fill

        Dim oParaLayout1 As New JS_BandLayout, oParaLayout2 As New JS_BandLayout
        With oParaLayout1
            ' The "1" and "2" suffixes keep the two grids' saved layouts apart under the same menu
            ' ID.
            .GridID = Me.MenuAllow.MenuID & "1"
            .BandGrid = dgbItem
            .Layout()
        End With
        With oParaLayout2
            .GridID = Me.MenuAllow.MenuID & "2"
            .BandGrid = dgbEmp
            .Layout()
        End With

        With dgbItem
            ' Columns are generated from the data only when the loaded layout defined none;
            ' otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgbEmp
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub

    ' In và Xem
    Private Sub Print(ByVal iReturn As Byte)
        ' Every picker must return True from DataSave; the first False ends Print before any
        ' parameter is set or the procedure runs.
        If AP_DepartListed1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            'Các thông số chung
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            'Các tham số riêng:
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            ' The shift option value travels in EntryID and reaches the procedure as @ShiftCode.
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' Only grid mode (2) sets IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MyBase.MenuAllow.IsPrt
            .iData = 0

            ' Joins the pickers' TextSelected strings in picker order, with no separator added.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        ' A failed procedure call stops every mode, so no report, grid or pivot is shown.
        If Me.RunSP = False Then Exit Sub

        'Xu ly Du lieu
        Select Case iReturn
            Case 2
                Me.DataLoad()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when items came back; an empty result leaves
                ' the filters open for another try.
                If dgbItem.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim oPivot As New FR_clsPivot

                With oPivot
                    .MenuID = MyBase.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Any "_frm" in the form name becomes "_rpt"; a name without it is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")

                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' The pivot reads the same first work table that feeds the item grid.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Flexo1]"
                End With

                FR_MenuFR.PivotShow(oPivot)

            ' Handles mode 1 and any other value.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    ' Nạp dữ liệu
    Private Sub DataLoad()
        ' Nạp dữ liệu đã kết xuất SP lên lưới
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()

            ' Both reads depend on RunSP having just written the tables under the same
            ' JS_OutputName prefix.
            .SqlText = "SELECT * FROM [z" + JS_OutputName + "_YP_tmp32Flexo1] ORDER BY MachineID, ShiftSub, ItemID"
            ItemData = .ReturnDataTable
            .SqlText = "SELECT * FROM [z" + JS_OutputName + "_YP_tmp32Flexo2] ORDER BY DepartID, ProdLineID, ShiftSub, EmpID"
            EmpData = .ReturnDataTable

        End With

        dgcItem.DataSource = ItemData
        dgcEmp.DataSource = EmpData
        dgbItem.ExpandAllGroups()
        dgbEmp.ExpandAllGroups()

    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt32Flexo"

            'Tham số cho SP
            .SqlParaClear()
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@Date1", ParaFR.Date1)
            .SqlParaAdd("@Date2", ParaFR.Date2)
            .SqlParaAdd("@DepartID", ParaFR.DepartID)
            .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
            .SqlParaAdd("@ModelID", ParaFR.AccountID)
            .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
            .SqlParaAdd("@MachineID", ParaFR.ObjectID)
            .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
            .SqlParaAdd("@ItemID", ParaFR.ItemID)
            ' The same JS_OutputName that DataLoad and the pivot use to build the work table
            ' names.
            .SqlParaAdd("@OutputName", JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            ' This filter qualifies IsLocked with "M.", unlike the other pickers.
            .Listed.Except = "(M.IsLocked=0)"
        End With
        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Machines must also have IsCap=1, not just be unlocked.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MyBase.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Limits items by iItem value rather than by lock state.
            .Listed.Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        ' Date2 is set after DataLoad, so the end date always starts as today whatever DataLoad
        ' set.
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' Each button passes its own mode number to Print.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Me.Print(1)
    End Sub

    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Me.Print(2)
    End Sub

    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Me.Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are group rows, which keep their default look.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            ' Only the item grid is hooked, so only its two quantity columns are shaded.
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select

    End Sub

End Class
