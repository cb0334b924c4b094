' Collects department, machine category, machine, shift, item and date filters, then runs a stored
' procedure that fills a temporary table named after the current output name. The print bar's
' three buttons all go through Print with a mode number: 2 loads that table into a read-only
' banded grid, 3 opens a pivot over it, and any other value passes ParaFR to the report viewer.
' Me_Load must scope the pickers and attach the button handlers before anything runs.
Imports Welvotro.Libs

Public Class YP_rpt38Group
    Inherits Libs.JS_Form
    ''' <summary>
    ''' Replaced by a new table on each grid load, then bound to the grid.
    ''' </summary>
    Private Property ItemData As DataTable = New DataTable
    ''' <summary>
    ''' Filled by Print before RunSP reads it, so RunSP depends on Print having run first; its
    ''' SessionID also scopes the pickers in Me_Load.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR = New JS_ParaFR

    Private Sub IniGrid()
        Me.dgcItem.Dock = DockStyle.Fill
        Dim objLayout As JS_BandLayout = New JS_BandLayout
        With objLayout
            .GridID = "YP38G"
            .BandGrid = Me.dgbItem
            .Layout()
        End With

        With Me.dgbItem
            ' Columns are generated from the data only when the stored layout defined none, so a
            ' saved layout is kept.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.[ReadOnly] = True
            .HideBand()
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker's DataSave is checked in turn, and the first one that returns false stops
        ' the print before the procedure runs.
        If Not Me.AP_DepartListed1.DataSave Then Return
        If Not Me.AP_CateListed1.DataSave Then Return
        If Not Me.AP_MacListed1.DataSave Then Return
        If Not Me.AP_ItemListed1.DataSave Then Return

        With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = Me.AP_DepartListed1.Text
            .ObjGrpID = Me.AP_CateListed1.Text
            .ObjectID = Me.AP_MacListed1.Text
            .EntryID = CStr(optShift.EditValue)
            .ItemID = Me.AP_ItemListed1.Text
            ' IsReturn is true only in grid mode.
            .IsReturn = (iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .OptionText = Me.AP_DepartListed1.TextSelected & Me.AP_CateListed1.TextSelected &
                Me.AP_MacListed1.TextSelected & Me.AP_ItemListed1.TextSelected
        End With

        ' When the procedure fails, nothing is shown in any mode.
        If Not RunSP() Then Return
        Select Case iReturn
            Case 2
                DataLoad()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel hides only when rows came back, so an empty result leaves the
                ' filters in view.
                If Me.dgbItem.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim objPivot As FR.FR_clsPivot = New FR.FR_clsPivot
                With objPivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' A name containing "_frm" gets "_rpt" in its place, and a name without it is
                    ' passed unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    ' This is the same table name that RunSP passes as @OutputName and that
                    ' DataLoad reads.
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp38Group]"
                End With
                FR.FR_MenuFR.PivotShow(objPivot)
            Case Else
                FR.FR_MenuFR.ReportShow(Me.ParaFR)
        End Select
    End Sub
    Private Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            ' The sort order matches the grouping: department, then date, shift, machine and item.
            .SqlText = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp38Group] ORDER BY " & _
               "DepartID, WorkDate, ShiftSub, MachineID, ItemID"
            ItemData = .ReturnDataTable
        End With
        Me.dgcItem.DataSource = ItemData
        Me.dgbItem.ExpandAllGroups()
    End Sub
    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt38Group"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
            ' This takes the first three characters of MenuID, so a MenuID shorter than three
            ' characters throws here.
            .SqlParaAdd("@TransID", Me.ParaFR.MenuID.Substring(0, 3))
            .SqlParaAdd("@Date1", Me.ParaFR.Date1)
            .SqlParaAdd("@Date2", Me.ParaFR.Date2)
            .SqlParaAdd("@DepartID", Me.ParaFR.DepartID)
            .SqlParaAdd("@MacCateID", Me.ParaFR.ObjGrpID)
            .SqlParaAdd("@MachineID", Me.ParaFR.ObjectID)
            .SqlParaAdd("@ShiftCode", Me.ParaFR.EntryID)
            .SqlParaAdd("@ItemID", Me.ParaFR.ItemID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)

            ' Print continues only when this returns True.
            Return .ExecNonTrans()
        End With

    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.AP_DepartListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"
        End With
        With Me.AP_CateListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"
        End With
        With Me.AP_MacListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Machines are limited to unlocked ones that have IsCap set.
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With
        With Me.AP_ItemListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            ' Items are limited to rows whose iItem is 7 or 8.
            .Listed.Except = "(iItem IN (7,8))"
        End With
        Me.AP_PeriodDate1.DataLoad()
        ' The end date is set after DataLoad, so it defaults to today whatever DataLoad set.
        Me.AP_PeriodDate1.Date2 = Today()
        IniGrid()
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As EventArgs)
        Me.Print(3)
    End Sub
    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Return
        ' Negative handles are group and other non-data rows, so only data cells get tinted.
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            Case "QtyUM1IV", "QtyUM2IV"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                ' Both gradient colours are set to the same value, so the two quantity columns get
                ' a flat fill.
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow
        End Select
    End Sub
End Class
