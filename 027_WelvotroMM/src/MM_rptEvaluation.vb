' Builds an evaluation report from filter pickers and shows it as a banded grid, a pivot or a
' printed report. On load, each picker is configured and the grid layout is built, and the print
' bar's three buttons each call Print with a mode code. Print checks every picker, copies their
' values into ParaFR and calls RunSP, which runs the stored procedure and stores its table in
' DataDetail. The mode then decides where the result goes. ParaFR and DataDetail are shared
' between these steps, so RunSP always sees the values of the latest Print call.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class MM_rptEvaluation

#Region " >> Init "

    ''' <summary>
    ''' Reset to an empty table at the start of each Print and then replaced by the procedure's
    ''' result; only the grid mode binds it to the view.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' SessionID is read in Me_Load and RunSP but never set in this class, so a caller must fill it
    ''' before the form loads.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

#End Region

#Region " >> XuLy "

    ''' <summary>
    ''' A stored layout keyed by the menu id is applied first; the bands below are built only from
    ''' columns that this layout produced.
    ''' </summary>
    Private Sub Grid()
        dgcGrid.Dock = DockStyle.Fill
        Dim loBL As New JS_BandedLayout
        With loBL
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' With no stored columns the view auto-creates them from the first bound table, and
            ' the exit below skips banding, because the lookups by column name need existing
            ' columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        Dim goBand As New JS_HeaderBand
        With goBand
            .Caption = "Nguyên liệu"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("MItemID"))
            .Columns.Add(dgbGrid.Columns("MItemName1"))
            .Columns.Add(dgbGrid.Columns("MColorID"))
            .Columns.Add(dgbGrid.Columns("MSizeID"))
            .Columns.Add(dgbGrid.Columns("MUMName1"))
        End With
        'Banded Goms
        Dim goBand1 As New JS_HeaderBand
        With goBand1
            .Caption = "Số lượng sử dụng"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("QtyUM1MN"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MR"))
        End With

        Dim goBand2 As New JS_HeaderBand
        With goBand2
            .Caption = "Đánh giá"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("QtyUM1MD"))
            .Columns.Add(dgbGrid.Columns("PerDiff"))
        End With
        Dim goBand4 As New JS_HeaderBand
        With goBand4
            .Caption = "Thông tin khác"
            .VisibleIndex = 5
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("MOID"))
        End With
        ' The fixed and scrolling bands share one caption, and the four new bands follow them with
        ' VisibleIndex 2 to 5.
        dgbGrid.BandFixed.Caption = "Sản phẩm"
        dgbGrid.BandScroll.Caption = "Sản phẩm"
        dgbGrid.Bands.Add(goBand)
        dgbGrid.Bands.Add(goBand1)
        dgbGrid.Bands.Add(goBand2)
        dgbGrid.Bands.Add(goBand4)
        dgbGrid.BestFitColumns()
    End Sub

    ''' <summary>
    ''' _iReturn selects the output: 2 shows the grid, 3 opens the pivot, and any other value (the
    ''' print button passes 1) shows the report.
    ''' </summary>
    Private Sub Print(_iReturn As Byte)
        ' Each picker must accept its current input; the first that returns False stops Print
        ' before any parameter is set or the procedure runs.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub
        If AP_MOListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_RItemList.DataSave = False Then Exit Sub
        If AP_FItemList.DataSave = False Then Exit Sub
        If AP_MFCreator.DataSave = False Then Exit Sub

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
            .ItemID = AP_FItemList.Text
            .CreatorID = AP_MFCreator.Text

            .IsBranch = AP_Branch1.IsBranch
            ' Passed on as @IsReturn, so the procedure is told True only in grid mode, where the
            ' returned rows are shown.
            .IsReturn = (_iReturn = 2)

            .iFilter = optTrans.Value

            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The selected texts are joined in this fixed order into one option string for the
            ' report header.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected _
            + AP_MPListed1.TextSelected + AP_MOListed1.TextSelected + AP_RItemList.TextSelected _
            + AP_FItemList.TextSelected + AP_StageList1.TextSelected + AP_MFCreator.TextSelected
        End With

        DataDetail = New DataTable
        ' On failure RunSP has already shown the error, so nothing is displayed.
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' Once the grid has rows, the filter panel auto-hides to give it room; if the
                ' result is empty, the panel stays visible so the filters can be changed.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide Else DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible

            Case 3
                Dim PivotPara As New FR_clsPivot
                With PivotPara
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name; for example, a form named
                    ' "MM_frmEvaluation" gives "MM_rptEvaluation".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named from the same JS_OutputName that RunSP passes
                    ' as @OutputName; for example, an output name "AB" gives
                    ' [zAB_MM_tmpEvaluation], so the pivot depends on the procedure having written
                    ' it.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_MM_tmpEvaluation]"
                End With
                MenuFR.PivotShow(PivotPara)
            Case Else 'Print
                MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the procedure hands back a table. Any exception is caught, shown to
    ''' the user and gives False, so Print stops.
    ''' </summary>
    Function RunSP() As Boolean
        Dim bRes As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptEvaluation"
                .SqlParaClear()
                ' The parameter names must match the procedure's; @RItemID and @FItemID take the
                ' product and item pickers' values.
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MOID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@FItemID", ParaFR.ItemID)
                .SqlParaAdd("@iTrans", ParaFR.iFilter)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            If DataDetail IsNot Nothing Then bRes = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRes
    End Function

#End Region

#Region " >> Event "

    ''' <summary>
    ''' Every picker gets the session and menu ids plus a list id and filter id; Except, where set,
    ''' is a filter expression that limits which entries the picker offers.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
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
            ' The two item pickers use different list ids but share filter id "CLI", and both
            ' leave out entries whose iItem is 7, 8 or 9.
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_FItemList
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIF"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8,9))"
        End With
        With AP_MFCreator
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With
        ' The period control loads its dates here; Print later reads Date1 and Date2 from it.
        AP_PeriodDate1.DataLoad()

        ' Grid runs before the handlers are attached, so the layout exists before any button can
        ' bind data.
        Grid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Each print-bar handler only passes its mode code to Print.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only a double click on a data row acts; a negative handle belongs to a group or header
        ' row, so it is ignored. The row's TransID becomes the menu to open and its DocumentID the
        ' entry, and AP_Menu.MenuMdi opens them.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim GoMenu As New JS_MenuAllow
            With GoMenu
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(GoMenu)
        End If
    End Sub

#End Region

End Class
