' Collects report filters from picker controls, runs the SM_rpt62Implm stored procedure and then
' either shows the results in three linked grids, opens a pivot view or hands the parameters to
' the report viewer. Print is the single entry point: it validates the pickers, copies their
' values into ParaFR, calls RunSP and branches on the requested output mode. In grid mode DataLoad
' then fills the MP and MO grids from the z-prefixed tables named with JS_OutputName.
' Double-clicking a row narrows the next grid: SO filters MP, and MP filters MO. Me_Load must run
' before any Print, because it configures the pickers and grid layouts; Me_Activated replays a
' drill-down once from values already placed in ParaFR.
Option Compare Text

Imports Welvotro.Libs

Public Class SM_rpt62Implm
    Inherits Welvotro.Libs.JS_Form

#Region "Member --------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Result of RunSP; it is replaced on every Print and is bound to the SO grid only in grid
    ''' mode.
    ''' </summary>
    Private Property DataSO As New DataTable
    ''' <summary>
    ''' Read by DataLoad from the P table after RunSP has run; it feeds the MP grid.
    ''' </summary>
    Private Property DataMP As New DataTable
    Private Property DataMO As New DataTable
    ''' <summary>
    ''' Public so a caller can preset it; when IsThrilldown is set, Me_Activated copies its values
    ''' into the filters. SessionID is read from it but never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region

#Region "Banded SO"
    ''' <summary>
    ''' Applies the saved band layout stored under MenuID plus "1"; the MP and MO grids use the
    ''' suffixes "2" and "3", so the three layouts stay apart.
    ''' </summary>
    Private Sub BandedSO()
        dgcSO.Dock = DockStyle.Fill
        Dim obj As New JS_BandLayout
        With obj
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbSO
            .Layout()
        End With
        With dgbSO
            ' Columns are auto-created from the data source only when the saved layout produced
            ' none. Otherwise the layout's columns are kept as they are.
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbSO.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With

        ' The option values 1 to 3 become ParaFR.iFilter and are sent as @iSO; Print can override
        ' this value with 0.
        With optSO
            .ItemClear()
            .ItemAdd(1, "Chưa đóng", "Chưa đóng trong kỳ in")
            .ItemAdd(2, "Lập mới", "Lập mới trong kỳ in")
            .ItemAdd(3, "Còn hoạt động", "Hiện tại chưa đóng")
            .Value = 3
        End With
        ' These values become ParaFR.iReport and are sent as @iObject; the default is 1.
        With optObj
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")
            .Value = 1
        End With
    End Sub
    ''' <summary>
    ''' Only double-clicks on data rows act, since negative handles are group or header rows. The
    ''' handler switches to the MP tab and filters it by the clicked OrderID; for example, OrderID
    ''' A1 gives the filter (OrderID='A1').
    ''' </summary>
    Private Sub dgbSO_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbSO.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        XtraTabControl1.SelectedTabPage = pageMP
        Dim sPI As String = "(OrderID='" & dgbSO.GetRowCellValue(e.RowHandle, "OrderID") & "')"
        dgbMP.ActiveFilterString = sPI
    End Sub

    ''' <summary>
    ''' Marks overdue delivery dates in the DevDate column. Rows with ProgPer2 at 99 or above are
    ''' skipped. Otherwise a negative day difference colours the cell; a DevDate of yesterday gives
    ''' -1 and turns tomato, while today gives 0 and stays plain.
    ''' </summary>
    Private Sub dgbSO_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbSO.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbSO.GetDataRow(e.RowHandle)
                If dr.Item("ProgPer2") >= 99 Then Exit Sub

                If DateDiff(DateInterval.Day, Today, CDate(dr.Item("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region

#Region "Banded MP"
    Private Sub BandedMP()
        dgcMP.Dock = DockStyle.Fill
        Dim obj As New JS_BandLayout
        With obj
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbMP
            .Layout()
        End With
        With dgbMP
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbMP.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub dgbMP_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbMP.RowCellClick
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        XtraTabControl1.SelectedTabPage = pageMO
        ' The MO grid is filtered on its SOID column, which must equal the OrderID of the clicked
        ' MP row.
        Dim sPI As String = "(SOID='" & dgbMP.GetRowCellValue(e.RowHandle, "OrderID") & "')"
        dgbMO.ActiveFilterString = sPI
    End Sub

    Private Sub dgbMP_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbMP.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbMP.GetDataRow(e.RowHandle)
                If dr.Item("ProgPer2") >= 99 Then Exit Sub

                If DateDiff(DateInterval.Day, Today, CDate(dr.Item("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region

#Region "Banded MO"
    Private Sub BandedMO()
        dgcMO.Dock = DockStyle.Fill
        Dim obj As New JS_BandLayout
        With obj
            .GridID = MenuAllow.MenuID & "3"
            .BandGrid = dgbMO
            .Layout()
        End With
        With dgbMO
            .OptionsBehavior.AutoPopulateColumns = CType(IIf(dgbMO.Columns.Count <= 0, True, False), Boolean)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub

    Private Sub dgbMO_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbMO.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbMO.GetDataRow(e.RowHandle)
                ' Unlike the SO and MP grids, this check reads ProgPer rather than ProgPer2.
                If dr.Item("ProgPer") >= 99 Then Exit Sub

                If DateDiff(DateInterval.Day, Today, CDate(dr.Item("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' _iReturn selects the output: 1 sends the report, 2 fills the grids and 3 opens the pivot.
    ''' The pickers are validated in a fixed order, and the first failing DataSave aborts before
    ''' ParaFR is touched.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' An SO list text of 12 or more characters forces optSO to 0, so 0 is sent as @iSO instead
        ' of the chosen status option.
        If AP_SOListed1.Text.Length >= 12 Then optSO.Value = 0
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_SOListed1.DataSave() Then
            Exit Sub
        End If
        If Not AP_ObjListed1.DataSave() Then
            Exit Sub
        End If
        If Not AP_ItemRoot1.DataSave() Then
            Exit Sub
        End If
        If Not AP_ItemGrpListed1.DataSave() Then
            Exit Sub
        End If
        If Not AP_ItemListed1.DataSave() Then
            Exit Sub
        End If
        If Not AP_Creator1.DataSave() Then
            Exit Sub
        End If

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is always sent empty; the branch choice travels only through IsBranch.
            .BranchID = ""
            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' IsReturn is True only in grid mode.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            .iFilter = optSO.Value
            .iReport = optObj.Value
            ' OptionText joins the selected text of six pickers; the creator and the period are
            ' not part of it.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_SOListed1.TextSelected & AP_ItemRoot1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected
        End With

        DataSO = New DataTable
        ' RunSP runs in every mode, so the pivot and the printed report both rely on the procedure
        ' having just run. The pivot itself reads the W table.
        If Not RunSP() Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcSO.DataSource = DataSO
                dgbSO.ExpandAllGroups()

                XtraTabControl1.SelectedTabPage = pageSO
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters visible.
                If dgbSO.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                ' The MP and MO tables are reloaded only in grid mode.
                DataLoad()
            Case 3
                Dim PivotPara As New FR.FR_clsPivot
                With PivotPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name with "_frm" replaced by "_rpt";
                    ' for example, SM_frm62 becomes SM_rpt62.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp62ImplmW]"
                End With
                FR.FR_MenuFR.PivotShow(PivotPara)
            Case Else
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

#Region "RunSP --------------------------------------------------------------------------------------"
    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "SM_rpt62Implm"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iSO", ParaFR.iFilter)
                .SqlParaAdd("@iObject", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataSO = .ReturnDataTable()
            End With
            ' Any exception is reported below and leaves the result False, so the caller exits
            ' without touching the grids.
            If Not DataSO Is Nothing Then RunSP = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Reuses JS_SVR after RunSP. It switches to text commands and clears the parameters so the
    ''' procedure's parameters are not sent with these queries. There is no Try block here, so a
    ''' failing query raises into Print's caller.
    ''' </summary>
    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp62ImplmP]"
            DataMP = .ReturnDataTable()
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_SM_tmp62ImplmW]"
            DataMO = .ReturnDataTable()
        End With

        dgcMP.DataSource = DataMP
        dgcMO.DataSource = DataMO
    End Sub

#Region "Form_Load"
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires on every activation, but only a pending drill-down acts here. The flag
        ' is cleared before Print(2), so later activations do not rerun the report.
        If Not ParaFR.IsThrilldown Then Exit Sub

        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch

        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        AP_SOListed1.Text = ParaFR.SOID
        ' CByte requires iFilter and iReport to be between 0 and 255; a larger value throws.
        optSO.Value = CByte(ParaFR.iFilter)
        optObj.Value = CByte(ParaFR.iReport)

        ParaFR.IsThrilldown = False
        Print(2)
    End Sub
    ''' <summary>
    ''' In WinForms, Load runs before the first Activated, so the pickers and grid layouts are ready
    ''' before a drill-down's Print(2).
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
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
            ' The Except strings are row filters applied to each picker's list.
            .Listed.Except = "(IsParent=0)"
        End With
        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
        End With
        With AP_ItemRoot1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIR"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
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

        ' The period control is loaded before the grids are laid out, so its dates are available
        ' for any later Print.
        AP_PeriodDate1.DataLoad()
        BandedSO()
        BandedMP()
        BandedMO()
    End Sub
#End Region

#Region "JS_PrintBar1"
    ''' <summary>
    ''' The three print-bar buttons map to output modes: Grid is 2, Pivot is 3 and Print is 1.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Print(2)
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Print(3)
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Print(1)
    End Sub
#End Region

End Class
