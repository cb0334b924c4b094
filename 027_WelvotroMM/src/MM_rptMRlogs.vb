' Runs the MM_rptMRlogs stored procedure with the filters chosen on the form and shows the result
' as a printed report, a banded grid or a pivot view. Load sets up each filter control's lookup
' list, lays out the grid and connects the print bar's three buttons to Print with modes 1, 2 and
' 3. Print checks every filter, copies the values into the shared ParaFR object, calls RunSP to
' fill DataDetail and then branches on the mode. When the form is activated after a caller has
' filled ParaFR and set IsThrilldown, the filters are restored from ParaFR and Print runs once.
' Double-clicking a row opens the linked document, and overdue rows that still have a quantity
' left get a red DevDate cell.
Option Compare Text

Imports System.Data
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid

Public Class MM_rptMRlogs
    Private Sub Grid()
        With dgcGrid
            .Dock = DockStyle.Fill
        End With

        ' The saved layout for this menu is applied first. If it supplies no columns, the view is
        ' left to auto-populate from the first DataSource it is bound to, and the band setup below
        ' is skipped.
        Dim FCGrid = New JS_BandedLayout
        With FCGrid
            .GridID = MenuAllow.MenuID
            .BandedGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        ' Bands are built only when the layout already supplied columns. Each column is then
        ' looked up by field name from that layout.
        If dgbGrid.Columns.Count <= 0 Then Exit Sub

        ' The unit-1 band groups the unit name with its MO, MF and RM quantities, and unit 2
        ' mirrors it. Visible indexes 2 to 4 leave the first two positions to other bands.
        Dim Band1 = New JS_HeaderBand
        With Band1
            .Caption = "Đơn vị tính 1"
            .VisibleIndex = 2
            .Columns.Add(dgbGrid.Columns("UM1Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM1MF"))
            .Columns.Add(dgbGrid.Columns("QtyUM1RM"))
        End With

        Dim Band2 = New JS_HeaderBand
        With Band2
            .Caption = "Đơn vị tính 2"
            .VisibleIndex = 3
            .Columns.Add(dgbGrid.Columns("UM2Name"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MO"))
            .Columns.Add(dgbGrid.Columns("QtyUM2MF"))
            .Columns.Add(dgbGrid.Columns("QtyUM2RM"))
        End With

        Dim Band3 = New JS_HeaderBand
        With Band3
            .Caption = "Thông tin khác"
            .VisibleIndex = 4
            .Columns.Add(dgbGrid.Columns("MODate"))
            .Columns.Add(dgbGrid.Columns("RequireDate"))
            .Columns.Add(dgbGrid.Columns("SOID"))
            .Columns.Add(dgbGrid.Columns("MPID"))
            .Columns.Add(dgbGrid.Columns("ObjectName1"))
            .Columns.Add(dgbGrid.Columns("CreatorID"))
            .Columns.Add(dgbGrid.Columns("CreatedDate"))

        End With

        dgbGrid.BandFixed.Caption = "Chứng từ"
        dgbGrid.BandScroll.Caption = "Mặt hàng"

        dgbGrid.Bands.Add(Band1)
        dgbGrid.Bands.Add(Band2)
        dgbGrid.Bands.Add(Band3)
        dgbGrid.BestFitColumns()
    End Sub

    Private Sub Print(ByVal _iReturn As Byte)
        ' Any filter whose DataSave returns False ends Print silently, before ParaFR is touched or
        ' anything is queried. The period control is not checked here.
        If AP_Branch1.DataSave = False Then Exit Sub
        If AP_SOListed1.DataSave = False Then Exit Sub
        If AP_MPListed1.DataSave = False Then Exit Sub
        If AP_MRListed1.DataSave = False Then Exit Sub
        If AP_ObjListed1.DataSave = False Then Exit Sub
        If AP_StageList1.DataSave = False Then Exit Sub
        If AP_ItemRoot1.DataSave = False Then Exit Sub
        If AP_ItemListed1.DataSave = False Then Exit Sub
        If AP_Creator1.DataSave = False Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            ' BranchID is sent empty, and only IsBranch is carried over from the branch control.
            ' Colour and size are fixed to the % wildcard.
            .BranchID = ""

            .CreatorID = AP_Creator1.Text
            .ObjectID = AP_ObjListed1.Text
            .SOID = AP_SOListed1.Text
            .MPID = AP_MPListed1.Text
            .MOID = AP_MRListed1.Text
            .StageID = AP_StageList1.Text
            .ProductID = AP_ItemRoot1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = optMR.IsChecked
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode (2) sets IsReturn, which RunSP forwards as @IsReturn. Modes 1 and 3
            ' send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt

            .iData = 1
            .iFilter = optMR.Value
            .iReport = optTrans.Value

            ' The selection texts are joined in this fixed order with no separator added here, and
            ' the period control's text is not included.
            .OptionText = AP_Branch1.TextSelected + AP_ObjListed1.TextSelected + AP_SOListed1.TextSelected + AP_MPListed1.TextSelected +
                AP_MRListed1.TextSelected + AP_StageList1.TextSelected + AP_ItemRoot1.TextSelected + AP_ItemListed1.TextSelected +
                AP_Creator1.TextSelected
        End With

        ' DataDetail is reset before the query, and RunSP replaces it with the procedure's result.
        DataDetail = New DataTable
        If RunSP() = False Then Exit Sub

        Select Case _iReturn
            Case 2
                ' Grid mode binds the fresh table, expands every group, refits the columns and
                ' switches to the grid tab.
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                dgbGrid.BestFitColumns()
                tabGrid.SelectedTabPage = pageGrid
                ' With at least one row, the filter dock panel auto-hides. With zero rows it stays
                ' visible.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                Else
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
                End If
            Case 3
                Dim FC As New FR_clsPivot
                With FC
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' The pivot file name comes from the form name. For example, a form named
                    ' ABC_frmXYZ gives ABC_rptXYZ, and a name without _frm is used unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table whose name embeds the same JS_OutputName that RunSP
                    ' passes as @OutputName. For example, an output name of ABC gives
                    ' [zABC_MM_tmpMRlogs2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_MM_tmpMRlogs2]"
                End With
                MenuFR.PivotShow(FC)
            Case Else
                ' Mode 1, and any other value, hands the whole ParaFR to the shared report viewer.
                MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

#Region " Run StorProcedure to Get Data "
    Public Property ParaFR As New JS_ParaFR

    Public Function RunSP() As Boolean
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "MM_rptMRlogs"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@MPID", ParaFR.MPID)
                .SqlParaAdd("@MRID", ParaFR.MOID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StageID", ParaFR.StageID)
                .SqlParaAdd("@RItemID", ParaFR.ProductID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iMR", ParaFR.iFilter)
                .SqlParaAdd("@iTrans", ParaFR.iReport)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable()
            End With
            ' Any exception, or a Nothing result, leaves RunSP False and Print stops. An exception
            ' is shown to the user first.
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region " Filter Code "
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so the IsThrilldown flag limits this
        ' block to a single run after a caller has prepared ParaFR.
        If ParaFR.IsThrilldown = False Then Exit Sub
        AP_Branch1.Text = ParaFR.BranchID
        AP_Branch1.IsBranch = ParaFR.IsBranch
        AP_PeriodDate1.PeriodID = ParaFR.PeriodID
        AP_PeriodDate1.Date1 = ParaFR.Date1
        AP_PeriodDate1.Date2 = ParaFR.Date2

        ' The <Listed> marker becomes the % wildcard, so '<Listed>' turns into '%'. Object, stage,
        ' item and creator filters are not restored here and keep their current values.
        AP_SOListed1.Text = Replace(ParaFR.SOID, "<Listed>", "%")
        AP_MPListed1.Text = Replace(ParaFR.MPID, "<Listed>", "%")
        AP_MRListed1.Text = Replace(ParaFR.MOID, "<Listed>", "%")

        optTrans.Value = ParaFR.iReport
        optMR.IsChecked = ParaFR.IsChecked
        optMR.Value = ParaFR.iFilter

        ' The flag is cleared before Print, so activating the form again during or after Print
        ' does not repeat the run.
        ParaFR.IsThrilldown = False
        Print(ParaFR.iReturn)
    End Sub

#End Region

    ''' <summary>
    ''' Holds the most recent procedure result. In grid mode it is also the grid's DataSource.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Every lookup gets the ParaFR session and the current menu ID. ListID and FilterID are equal
    ''' for all lists except the root-item list, which uses list CLIR with filter CLI.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_Branch1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADB"
            .FilterID = "ADB"
        End With

        With AP_SOListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "SO"
            .FilterID = "SO"
            .Except = "(iSOType>0)"
        End With
        With AP_MPListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MP"
            .FilterID = "MP"
        End With
        With AP_MRListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "MR"
            .FilterID = "MR"
            .Except = ""
        End With
        With AP_ObjListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLO"
            .FilterID = "CLO"
            .Except = "((IsDepartment=1) OR (IsVendor=1))"
        End With
        With AP_StageList1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLXMS"
            .FilterID = "CLXMS"
        End With
        With AP_ItemRoot1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLIR"
            .FilterID = "CLI"
            .Except = "(iItem IN (7,8))"
        End With
        With AP_ItemListed1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "CLI"
            .FilterID = "CLI"
        End With
        With AP_Creator1.Listed
            .SessionID = ParaFR.SessionID
            .MenuID = MenuAllow.MenuID
            .ListID = "ADU"
            .FilterID = "ADU"
        End With

        ' The period control is loaded and the grid laid out before the print-bar handlers are
        ' attached, so no button can reach Print before the grid exists.
        AP_PeriodDate1.DataLoad()

        Grid()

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
    Private Sub dgvGrid_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Single clicks are ignored, and so are negative row handles such as group rows.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim clsMenu = New JS_MenuAllow
        With clsMenu
            ' String.Equals compares ordinally, so Option Compare Text does not make these
            ' field-name checks case-insensitive.
            If e.Column.FieldName.Equals("SOID") Then
                .MenuID = "SO"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "SOID")
            ElseIf e.Column.FieldName.Equals("MPID") Then
                .MenuID = "MP"
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MPID")
            Else
                ' Any column other than SOID and MPID opens the screen named by the row's TransID
                ' value, on the row's MRID entry.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "MRID")
            End If
        End With

        AP.AP_Menu.MenuMdi(clsMenu)
    End Sub

    Private Sub dgbGrid_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        ' Select Case on strings follows Option Compare Text, and here it matches the column's
        ' Name, not its FieldName.
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbGrid.GetDataRow(e.RowHandle)
                ' Rows with no remaining quantity in unit 1 are never highlighted, even
                ' when late.
                If dr("QtyUM1RM") <= 0 Then Exit Sub
                ' DateDiff counts whole days from today to DevDate. A date two days ago gives -2
                ' and is painted, while today gives 0 and is not. Both back colours are set, so
                ' any gradient shows as one solid colour.
                If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
