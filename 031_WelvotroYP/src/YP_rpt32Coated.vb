' Collects filter choices, runs the YP_rpt32Coated stored procedure to fill per-session output
' tables, and then shows the result as a printed report, two read-only grids or a pivot. Every
' print bar button goes through Print, which checks the pickers, copies their values into ParaFR,
' runs RunSP and then branches on the mode. DataLoad and the pivot query read tables whose names
' are built from JS_OutputName, the same value RunSP passes as @OutputName. Me_Load must run
' first, because it configures the pickers, the period and the grids and wires up the buttons.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraEditors
Imports Welvotro.FR
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports Welvotro.SS
Imports Welvotro
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Public Class YP_rpt32Coated
    Inherits JS_Form

#Region "Khai báo biến cục bộ"
    ''' <summary>
    ''' Both tables are replaced on every DataLoad and are bound straight to dgcItem and dgcEmp.
    ''' </summary>
    Private Property ItemData As New DataTable
    Private Property EmpData As New DataTable
#End Region

#Region "Khai báo thuộc tính "
    ''' <summary>
    ''' Print fills this object, RunSP reads it, and ReportShow receives it whole; its SessionID is
    ''' read in Me_Load and RunSP but never set in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#End Region

#Region "Các phương thức liên quan"
    ''' <summary>
    ''' Each grid restores its layout under MenuID plus a suffix, so a MenuID of "X" uses "X1" for
    ''' items and "X2" for employees.
    ''' </summary>
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        dgcEmp.Dock = DockStyle.Fill

        Dim cls2_1 As New JS_BandLayout
        Dim cls2_2 As New JS_BandLayout

        With cls2_1
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbItem
            .Layout()
        End With

        With cls2_2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbEmp
            .Layout()
        End With

        With dgbItem
            ' Columns are auto-populated only when the restored layout left zero columns, so a
            ' saved layout is not overwritten by the data source.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgbEmp
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' The mode is 1 for print, 2 for grid and 3 for pivot; any other value also goes to
    ''' ReportShow.
    ''' </summary>
    Private Sub Print(iReturn As Byte)
        ' The first picker whose DataSave returns False stops the run before ParaFR or the
        ' database is touched.
        If AP_DepartListed1.DataSave = False Then Exit Sub
        If AP_CateListed1.DataSave = False Then Exit Sub
        If AP_Model1.DataSave = False Then Exit Sub
        If AP_ProdLine1.DataSave = False Then Exit Sub
        If AP_MacListed1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            ' The shift chosen in optShift is carried in EntryID and reaches the procedure as
            ' @ShiftCode.
            .EntryID = CStr(optShift.EditValue)
            .ItemID = AP_ItemListed1.Text
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts are joined in the same order as the pickers are checked above.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + _
                AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With


        ' If the procedure fails, nothing is shown and the output tables are not read.
        If RunSP() = False Then Exit Sub

        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when the item grid has rows, so an empty result
                ' leaves the filters open for another try.
                If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim cls4 As New FR_clsPivot
                With cls4
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The file name comes from the form name with a case-sensitive "_frm" to
                    ' "_rpt" swap, so "AB_frmX" becomes "AB_rptX".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt", , , CompareMethod.Binary)
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot uses only the first output table; the employee table is not
                    ' included.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Coated1]"
                End With
                FR_MenuFR.PivotShow(cls4)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    Private Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Clearing the parameters removes the ones RunSP added, so they are not sent with the
            ' plain SELECTs.
            .SqlParaClear()
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Coated1] ORDER BY MachineID, ShiftSub, ItemID"
            ItemData = .ReturnDataTable
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Coated2] ORDER BY DepartID, ProdLineID, ShiftSub, EmpID"
            EmpData = .ReturnDataTable
        End With
        dgcItem.DataSource = ItemData
        dgcEmp.DataSource = EmpData
        ' The groups are expanded after binding so that grouped rows open already visible.
        dgbItem.ExpandAllGroups()
        dgbEmp.ExpandAllGroups()
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt32Coated"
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
            ' This name must match the prefix that DataLoad and the pivot query use to find the
            ' output tables.
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region

    ''' <summary>
    ''' Each picker gets a list code, a filter code and an Except expression that narrows its
    ''' choices.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"
        End With

        With AP_ProdLine1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With AP_MacListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Machines must pass both conditions: unlocked and IsCap=1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        AP_PeriodDate1.DataLoad()
        ' The end date is set to today after DataLoad, replacing whatever end date it loaded.
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' The handlers are added here instead of with Handles, and each button calls Print with
        ' its own mode.
        AddHandler JS_PrintBar1.ClickPrint, New JS_PrintBar.OnClickPrint(AddressOf ClickPrint)
        AddHandler JS_PrintBar1.ClickGrid, New JS_PrintBar.OnClickGrid(AddressOf ClickGrid)
        AddHandler JS_PrintBar1.ClickPivot, New JS_PrintBar.OnClickPivot(AddressOf ClickPivot)
    End Sub

    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        ' A missing column or a negative row handle, which marks a non-data row, is skipped so
        ' that only data cells are tinted.
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                ' Both colours are set the same, so the cell gets a flat fill instead of a
                ' gradient.
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select

    End Sub
End Class
