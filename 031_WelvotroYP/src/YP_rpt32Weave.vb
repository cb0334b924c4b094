' A report form that collects filter choices from six list pickers, a period date range and a
' shift option into ParaFR, runs the YP_rpt32Weave stored procedure, and then shows the result in
' one of three ways. All three print bar buttons go through Print with a mode: 1 for the report, 2
' for the grid, 3 for a pivot. Me_Load must configure each picker and wire the button handlers
' before any Print call can happen. DataRpt holds the latest procedure result, and mode 2 binds it
' to the grid.
#Region "Imports"
Imports System.Data.SqlClient
Imports Welvotro.Libs

Imports Welvotro.Libs.JS_Convert
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports Welvotro.FR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.SVR

#End Region

Public Class YP_rpt32Weave
    Inherits JS_Form
    ''' <summary>
    ''' Replaced on every run; RunSP leaves it as Nothing when the procedure returns no table.
    ''' </summary>
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Layout Grid"
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            ' Columns are auto-populated only when the saved band layout added none, so a stored
            ' layout is kept while a fresh grid still gets one column per result field.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
#End Region

#Region "Events"


    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker's DataSave must succeed in turn; the first failure stops Print before any
        ' parameter is set or the procedure runs.
        If Not AP_DepartListed1.DataSave Then Return
        If Not AP_CateListed1.DataSave Then Return
        If Not AP_Model1.DataSave Then Return
        If Not AP_ProdLine1.DataSave Then Return
        If Not AP_MacListed1.DataSave Then Return
        If Not AP_ItemListed1.DataSave Then Return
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
            .EntryID = CStr(optShift.EditValue)
            .ItemID = AP_ItemListed1.Text

            ' True only in grid mode (2) and passed to the procedure as @IsReturn; report and
            ' pivot modes send False.
            .IsReturn = iReturn = 2
            .CanPrt = MenuAllow.IsPrt

            .iData = 0
            ' The six pickers' TextSelected values are joined in this order with no separator
            ' added here.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected & AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        DataRpt = New DataTable
        If Not RunSP() Then Return
        Select Case iReturn
            Case 2
                dgcGrid.DataSource = DataRpt
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters visible for adjusting.
                If dgbGrid.RowCount > 0 Then
                    DockPanel1.Visibility = DockVisibility.AutoHide
                End If
            Case 3
                Dim clsPivot As New FR_clsPivot
                With clsPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A form name such as "X_frmY" becomes "X_rptY"; a name without "_frm" is used
                    ' unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The table name is built from JS_OutputName, the same value sent to the
                    ' procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Weave1]"
                End With
                FR_MenuFR.PivotShow(clsPivot)
            ' Mode 1 and any other unmatched value open the report with the filled ParaFR.
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region

#Region "RunSP"
    ''' <summary>
    ''' Any exception is shown in a message and gives False. A Nothing result also gives False.
    ''' </summary>
    Public Function RunSP() As Boolean
        Dim bRunSP As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt32Weave"

                .SqlParaClear()

                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@DepartID", ParaFR.DepartID)
                ' The generic ParaFR slots carry this report's filters: ObjGrpID is the machine
                ' category, AccountID the model, ItemGrpID the production line, ObjectID the
                ' machine and EntryID the shift.
                .SqlParaAdd("@MacCateID", ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", ParaFR.ObjectID)

                .SqlParaAdd("@ShiftCode", ParaFR.EntryID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                DataRpt = .ReturnDataTable
            End With
            ' An empty table still counts as success; only a Nothing result or an exception gives
            ' False.
            If DataRpt IsNot Nothing Then bRunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bRunSP
    End Function
#End Region

#Region "Events"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_DepartListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' Each picker uses the same code for ListID and FilterID, and Except narrows its
            ' choices, here to unlocked rows.
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_CateListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC" 'EMC:Cấu hình danh mục: Loại máy
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_Model1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML" 'EML: danh mục Model
            .Listed.FilterID = "EML"
            ' The model list qualifies IsLocked with the M alias, unlike the other pickers.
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
            ' Machines must be unlocked and also have IsCap=1.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Items are limited to those whose iItem is 7 or 8.
            .Listed.Except = "(iItem IN (7,8))"
        End With
        AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so today's date replaces whatever end date the load applied.
        AP_PeriodDate1.Date2 = Today

        IniGrid()
        ' The buttons only work after these handlers are attached here during load.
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


    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles are not data rows, for example group rows, so they keep the default
        ' look.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                ' Setting BackColor2 to the same color gives both quantity columns a solid fill
                ' instead of a gradient.
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow

        End Select
    End Sub

#End Region
End Class
