' Collects filter choices from six list pickers, a period date range and a shift option, and runs
' the stored procedure YP_rpt32Yarn with them. It then shows the output tables named from
' JS_OutputName in one of three ways. All three print-bar buttons go through Print with a mode
' code: 1 opens the report viewer, 2 loads both output tables into the item and employee grids,
' and 3 opens a pivot over the first table. ParaFR carries the choices from Print into RunSP and
' the report viewer, so RunSP must succeed before DataLoad or the pivot reads the tables.
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SS

Public Class YP_rpt32Yarn
    Inherits JS_Form

    ''' <summary>
    ''' Rows of the first output table, bound to dgcItem; each grid load replaces the whole table.
    ''' </summary>
    Private Property ItemData As New DataTable
    Private Property EmpData As New DataTable
    Property ParaFR As New JS_ParaFR
#Region "INI"
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        dgcEmp.Dock = DockStyle.Fill

        Dim cBand1 As New JS_BandLayout
        Dim cBand2 As New JS_BandLayout

        With cBand1
            ' The "1" and "2" suffixes keep the two grids' saved layouts apart under the same menu
            ' ID.
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbItem
            .Layout()
        End With
        With cBand2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbEmp
            .Layout()
        End With

        With dgbItem
            ' Columns are generated from the data source only when the applied layout defined
            ' none; otherwise the layout's columns are kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

        With dgbEmp
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
#End Region

#Region "Commond"
    Private Sub Print(ByVal iReturn As Byte)

        ' Each picker must save its selection first; the first one that fails stops Print before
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
            .ObjectID = AP_MacListed1.Text
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .ItemID = AP_ItemListed1.Text

            ' The shift option travels in EntryID and reaches the procedure as @ShiftCode.
            .EntryID = CStr(optShift.EditValue)

            ' True only in grid mode (2); print and pivot modes pass False.
            .IsReturn = (2 = iReturn)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' Joins the selected texts in picker order (department, category, model, product line,
            ' machine, item), which differs from the order the IDs are assigned above.
            .OptionText = AP_DepartListed1.TextSelected + AP_CateListed1.TextSelected + AP_Model1.TextSelected + AP_ProdLine1.TextSelected + AP_MacListed1.TextSelected + AP_ItemListed1.TextSelected
        End With

        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when the grid has rows, so an empty result
                ' leaves the filters in view.
                If dgbItem.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3

                Dim ReportObj As New FR_clsPivot
                With ReportObj
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Text
                    ' Every "_frm" in the form name becomes "_rpt", e.g. "X_frmY" gives "X_rptY";
                    ' a name without "_frm" passes through unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Doubling "]" keeps the output name inside the bracketed identifier, e.g.
                    ' "a]b" gives [za]]b_YP_tmp32Yarn1].
                    .PivotStr = "SELECT * FROM [z" & Replace(JS_OutputName, "]", "]]") & "_YP_tmp32Yarn1]"
                End With

                FR_MenuFR.PivotShow(ReportObj)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        ' Escaped here for use in the SQL text; RunSP passes the raw name as a parameter value,
        ' where no escaping is needed.
        Dim OutputName As String = Replace(JS_OutputName, "]", "]]")

        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Clears the parameters RunSP left on the shared JS_SVR, since these plain queries
            ' take none.
            .SqlParaClear()

            ' The sort order fixes the row sequence the grid's groups expand over.
            .SqlText = "SELECT * FROM [z" & OutputName & "_YP_tmp32Yarn1] ORDER BY MachineID, ShiftSub, ItemID"
            ItemData = .ReturnDataTable()

            .SqlText = "SELECT * FROM [z" & OutputName & "_YP_tmp32Yarn2] ORDER BY DepartID, ProdLineID, ShiftSub, EmpID"
            EmpData = .ReturnDataTable()
        End With


        dgcItem.DataSource = ItemData
        dgcEmp.DataSource = EmpData

        dgbItem.ExpandAllGroups()
        dgbEmp.ExpandAllGroups()
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt32Yarn"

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
            .SqlParaAdd("@OutputName", JS_OutputName)
            If .ExecNonTrans() Then Return True
        End With
        Return False
    End Function
#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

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
            ' The model list's filter qualifies IsLocked with the alias M, unlike the other
            ' pickers.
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
            ' Machines are listed only when unlocked and with IsCap set.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        ' The period picker loads its own dates first; only the end date is then forced to today.
        AP_PeriodDate1.DataLoad()
        AP_PeriodDate1.Date2 = Today
        IniGrid()

        ' Handlers are attached only after the pickers and grids are set up, so no print action
        ' can run against an unconfigured form.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
#End Region

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Print(3)
    End Sub

    ''' <summary>
    ''' Highlights the two quantity columns in the item grid only; negative row handles, such as
    ''' group rows, are skipped.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If 0 > e.RowHandle Then Exit Sub

        Select Case e.Column.FieldName
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow

        End Select
    End Sub

End Class
