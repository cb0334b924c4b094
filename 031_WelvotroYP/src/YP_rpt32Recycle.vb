' Builds a recycle report from filter pickers, a period date and a shift option, and shows it as a
' printed report, two read-only grids or a pivot. Each print bar button calls Print with a mode,
' which checks the pickers and fills the shared ParaFR. RunSP then passes ParaFR values to the
' stored procedure YP_rpt32Recycle, which fills two output tables named from JS_OutputName.
' DataLoad and the pivot read those tables, so RunSP must succeed before either runs.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraEditors
Public Class YP_rpt32Recycle
    ''' <summary>
    ''' Holds the item rows bound to dgcItem. DataLoad replaces this table and the EmpData table on
    ''' each grid run.
    ''' </summary>
    Private Property ItemData As New DataTable
    Private Property EmpData As New DataTable
    ''' <summary>
    ''' Each grid loads its own saved layout, keyed by the menu ID plus "1" or "2", so the two
    ''' layouts never overwrite each other.
    ''' </summary>
    Private Sub IniGrid()
        dgcItem.Dock = DockStyle.Fill
        dgcEmp.Dock = DockStyle.Fill
        Dim aLayout As New JS_BandLayout
        Dim aLayout2 As New JS_BandLayout

        With aLayout
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbItem
            .Layout()
        End With
        With aLayout2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbEmp
            .Layout()
        End With
        With dgbItem
            ' Columns are created automatically only when the saved layout supplied none. For
            ' example, a count of 0 gives True, so binding builds the columns, while a loaded
            ' layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        With dgbEmp
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With

    End Sub
    ''' <summary>
    ''' Mode 1 prints, 2 fills the grids and 3 opens the pivot; any other value falls through to the
    ''' printed report.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        ' The pickers are checked in this order. The first one returning False stops Print before
        ' ParaFR is filled or the procedure runs.
        If AP_DepartListed1.DataSave = False Then Return 'Kiểm tra điều kiện bắt buộc
        If AP_CateListed1.DataSave = False Then Return 'Kiểm tra điều kiện bắt buộc
        If AP_Model1.DataSave = False Then Return
        If AP_ProdLine1.DataSave = False Then Return 'Kiểm tra điều kiện bắt buộc
        If AP_MacListed1.DataSave = False Then Return 'Kiểm tra điều kiện bắt buộc
        If AP_ItemListed1.DataSave = False Then Return 'Kiểm tra điều kiện bắt buộc

        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = AP_DepartListed1.Text
            .ObjGrpID = AP_CateListed1.Text
            .ObjectID = AP_MacListed1.Text
            ' The model text is stored in AccountID and the product line in ItemGrpID; RunSP maps
            ' them back to @ModelID and @ProdLineID, so both sides must change together.
            .AccountID = AP_Model1.Text
            .ItemGrpID = AP_ProdLine1.Text
            .EntryID = optShift.EditValue
            .ItemID = AP_ItemListed1.Text
            ' IsReturn is True only in grid mode.
            .IsReturn = (iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = 0
            ' The caption joins the selected texts in the same order the pickers are checked.
            .OptionText = AP_DepartListed1.TextSelected & AP_CateListed1.TextSelected & AP_Model1.TextSelected &
            AP_ProdLine1.TextSelected & AP_MacListed1.TextSelected & AP_ItemListed1.TextSelected
        End With
        ItemData = New DataTable
        If RunSP() = False Then Return
        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = page1
                ' The filter panel is hidden only when the item grid has rows, so an empty result
                ' leaves the filters open for another try.
                If dgbItem.RowCount > 0 Then
                    DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                End If
            Case 3
                Dim aPivot As New FR_clsPivot
                With aPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name is the form name with "_frm" replaced by "_rpt", so a
                    ' name such as "X_frmY" becomes "X_rptY"; a name without "_frm" is kept
                    ' unchanged.
                    .PivotFile = Replace(Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads only the first output table, not the employee table.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Recycle1]"
                End With
                FR_MenuFR.PivotShow(aPivot)
            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub
    Private Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameters left on the shared server object by RunSP are cleared, so these text
            ' queries run with none.
            .SqlParaClear()
            ' The table name uses the same output name that RunSP passes as @OutputName, which
            ' ties this query to that call's result.
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Recycle1] ORDER BY MachineID, ShiftSub, ItemID"
            ItemData = .ReturnDataTable
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp32Recycle2] ORDER BY DepartID, ProdLineID, ShiftSub, EmpID"
            EmpData = .ReturnDataTable
        End With

        dgcItem.DataSource = ItemData
        dgcEmp.DataSource = EmpData

        ' Groups are expanded after binding, so the rows show without manual expanding.
        dgbItem.ExpandAllGroups()
        dgbEmp.ExpandAllGroups()

    End Sub

    ''' <summary>
    ''' Returns the result of ExecNonTrans; Print stops when it is False.
    ''' </summary>
    Public Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt32Recycle"
            .SqlParaClear()
            ' Every value here comes from ParaFR, so Print must fill it first.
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
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Shared by Load, Print and RunSP. SessionID is read here but never set in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With ParaFR
            AP_DepartListed1.Listed.SessionID = .SessionID
            AP_DepartListed1.Listed.MenuID = MenuAllow.MenuID
            AP_DepartListed1.Listed.ListID = "ADD"
            AP_DepartListed1.Listed.FilterID = "ADD"
            ' Except narrows each picker's list, for example to unlocked departments; machines
            ' must also have IsCap=1 and items must have iItem 7 or 8.
            AP_DepartListed1.Listed.Except = "(IsLocked=0)"


            AP_CateListed1.Listed.SessionID = .SessionID
            AP_CateListed1.Listed.MenuID = MenuAllow.MenuID
            AP_CateListed1.Listed.ListID = "EMC"
            AP_CateListed1.Listed.FilterID = "EMC"
            AP_CateListed1.Listed.Except = "(IsLocked=0)"

            AP_Model1.Listed.SessionID = .SessionID
            AP_Model1.Listed.MenuID = MenuAllow.MenuID
            AP_Model1.Listed.ListID = "EML"
            AP_Model1.Listed.FilterID = "EML"
            AP_Model1.Listed.Except = "(M.IsLocked=0)"

            AP_ProdLine1.Listed.SessionID = .SessionID
            AP_ProdLine1.Listed.MenuID = MenuAllow.MenuID
            AP_ProdLine1.Listed.ListID = "EMG"
            AP_ProdLine1.Listed.FilterID = "EMG"
            AP_ProdLine1.Listed.Except = "(IsLocked=0)"
            AP_MacListed1.Listed.SessionID = .SessionID
            AP_MacListed1.Listed.MenuID = MenuAllow.MenuID
            AP_MacListed1.Listed.ListID = "EEL"
            AP_MacListed1.Listed.FilterID = "EEL"
            AP_MacListed1.Listed.Except = "((IsLocked=0) AND (IsCap=1))"
            AP_ItemListed1.Listed.SessionID = .SessionID
            AP_ItemListed1.Listed.MenuID = MenuAllow.MenuID
            AP_ItemListed1.Listed.ListID = "CLI"
            AP_ItemListed1.Listed.FilterID = "CLI"
            AP_ItemListed1.Listed.Except = "(iItem IN (7,8))"

        End With
        AP_PeriodDate1.DataLoad()
        ' The period is loaded first, then its end date is moved to today.
        AP_PeriodDate1.Date2 = Today
        IniGrid()
        ' The print bar handlers are attached only after the grids are set up.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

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
    ''' <summary>
    ''' Only the item grid is tinted. Cells with a negative row handle, such as group rows, are
    ''' skipped, and only the QtyUM1IV column is coloured.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell

        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.FieldName
            Case "QtyUM1IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub

End Class
