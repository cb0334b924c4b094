' A report form that collects filter choices from list pickers, a shift option and a date period,
' runs a stored procedure for the report rows, and then shows the result as a print preview, a
' banded grid with a material detail level, or a pivot. The print bar buttons call Print with a
' mode number. Print checks each picker, fills ParaFR, calls RunSP and then branches on the mode.
' RunSP passes JS_OutputName to the procedure, and the grid and pivot modes afterwards read tables
' whose names are built from that same value, so they depend on RunSP having just run.
Imports Welvotro.Libs
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.forms
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports Welvotro.FR
Imports Welvotro.AP


Public Class YP_rpt31Weave

    ''' <summary>
    ''' Holds the main rows returned by RunSP. It is replaced on each run and becomes the parent
    ''' table in ListSet.
    ''' </summary>
    Private Property DataRpt As DataTable = New DataTable
    Private Property DataM As DataTable = New DataTable
    ''' <summary>
    ''' Rebuilt by LoadM on every grid view, with DataRpt as table 0 and DataM as table 1.
    ''' </summary>
    Private Property ListSet As DataSet

    ''' <summary>
    ''' Carries the filter values both to the stored procedure and to the report and pivot viewers.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR
#Region " Khai bao "

    ''' <summary>
    ''' The detail view's layout is keyed by the menu ID plus "M", so it is stored apart from the
    ''' banded grid's layout.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        '* _ Band Layout _*
        Dim objBandLayout As JS_BandLayout = New JS_BandLayout
        With objBandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are auto-created only when the layout step produced none, so a stored
            ' layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = CBool(IIf(dgbGrid.Columns.Count <= 0, True, False))
            .OptionsBehavior.ReadOnly = True
        End With
        '* _ END *_

        '* _ Grid Bảng nhỏ _*
        Dim objLayout As JS_GridLayout = New JS_GridLayout
        With objLayout
            .GridID = MenuAllow.MenuID + "M"
            .GridView = dgvMaterial
            .Layout()
        End With

        '* _ Controls _*
        With optMac
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả máy có lịch sx")
            .ItemAdd(2, "Chỉ in máy đổi hàng", "Chỉ in những máy có lịch đổi hàng")
            .Value = 1
        End With

    End Sub

    ''' <summary>
    ''' iReturn 2 shows the grid and 3 shows the pivot. Any other value, such as 1 from ClickPrint,
    ''' opens the report preview.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)

        ' Each picker must accept its selection; the first one that refuses ends the call before
        ' any query runs.
        If Not AP_DepartListed1.DataSave Then Exit Sub
        If Not AP_CateListed1.DataSave Then Exit Sub
        If Not AP_Model1.DataSave Then Exit Sub
        If Not AP_ProdLine1.DataSave Then Exit Sub
        If Not AP_MacListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            ' The generic ParaFR fields are reused here: ObjGrpID carries the machine category,
            ' AccountID the model, ItemGrpID the product line, ObjectID the machine and EntryID
            ' the shift. RunSP maps them back to named parameters.
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ObjectID = AP_MacListed1.Text
            .EntryID = CStr(optShift.EditValue)
            .ItemID = AP_ItemListed1.Text

            ' True only in grid mode; it reaches the procedure as @IsReturn.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iFilter = optMac.Value
            .iData = 0
            ' The selection texts are joined in picker order with no separator added.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + _
                            AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected

        End With

        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2  'Xem Lưới - Grid
                LoadM()
                dgcGrid.DataSource = DataRpt
                dgcGrid.ForceInitialize()
                ' The node name must equal the relation name added in LoadM, or the material view
                ' will not appear under each row.
                dgcGrid.LevelTree.Nodes.Add("Material", dgvMaterial)
                dgvMaterial.ViewCaption = "Nguyên liệu sử dụng"

                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel is hidden only when rows came back, so an empty result leaves
                ' the filters open.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide


            Case 3  'Xem Pivot
                Dim r As New FR_clsPivot
                With r
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' For example, a form named "YP_frm31" would give "YP_rpt31".
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads the first output table by name rather than using DataRpt.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName + "_YP_tmp31Weave1]"
                End With

                FR_MenuFR.PivotShow(r)

            Case Else   'Xem trước khi in
                FR_MenuFR.ReportShow(ParaFR)

        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the call yields a non-Nothing table. Any exception is shown in a
    ''' message box and leaves the result False, so Print stops.
    ''' </summary>
    Private Function RunSP() As Boolean
        RunSP = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Weave"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                ' Only Date2 is sent, as the work date; Date1 reaches only the viewers.
                .SqlParaAdd("@WorkDate", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@iFilter", ParaFR.iFilter)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataRpt = .ReturnDataTable()
            End With

            If Not DataRpt Is Nothing Then RunSP = True


        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function
    Private Sub LoadM()
        'Load dữ liệu Nguyên liệu duyên căn
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM [z" & JS_OutputName + "_YP_tmp31Weave2]"
            .SqlParaClear()
            DataM = .ReturnDataTable
        End With

        '----- Load Reference Detail
        ListSet = New DataSet
        With ListSet
            .Tables.Clear()
            ' ADO.NET refuses to add a DataTable that already belongs to another DataSet, so both
            ' tables must be free here.
            .Tables.Add(DataRpt)
            .Tables.Add(DataM)
            .Relations.Clear()
        End With

        'Gắn thêm quan hệ giữa 2 bảng
        Dim d1, d2 As DataColumn
        d1 = ListSet.Tables(0).Columns("iRowID")
        d2 = ListSet.Tables(1).Columns("iRowID")

        ' Rows are linked on iRowID. Passing False creates no constraints, so detail rows without
        ' a matching parent, or repeated parent IDs, raise no error.
        ListSet.Relations.Add("Material", d1, d2, False)

    End Sub

#End Region

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            ' Each Except expression limits the picker's list: most show only unlocked entries,
            ' machines must also have IsCap=1, and items are limited to iItem 7 or 8.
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

        ' Set after DataLoad so it replaces whatever end date was loaded.
        AP_PeriodDate1.Date2 = Today

        IniGrid()

        ' The handlers are attached only after the grid is set up, so no print mode can run
        ' against an unconfigured grid.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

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

    ''' <summary>
    ''' Data cells of the QtyUM1SS column get a light goldenrod background. Negative row handles,
    ''' such as group rows, are left untouched.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.FieldName
            Case "QtyUM1SS"
                e.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = System.Drawing.Color.LightGoldenrodYellow
            Case Else

        End Select

    End Sub

End Class
