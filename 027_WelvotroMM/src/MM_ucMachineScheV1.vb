' Shows the planned load of each machine in one machine category over a date range as a
' master-detail grid, with machine rows in dgvPlan1 and their item rows in dgvPlan2. IniGrid
' arranges the banded columns. DataLoad calls the same stored procedure twice to get machine and
' item tables, links them by MachineID and binds them. It then derives each machine's capacity
' from WorkDay and copies the column totals into Capacity, PlannedCap and EmptyCap. MacCateID,
' Date1, Date2 and WorkDay must be set before DataLoad.
Imports DevExpress.XtraGrid

Public Class MM_ucMachineScheV1
#Region "屬性"
    Public Property MacCateID As String   '機台分類ID 
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property WorkDay As Decimal 
    Public Property Capacity As Decimal   '實際產能
    Public Property PlannedCap As Decimal     '已排計劃總數量
    Public Property EmptyCap As Decimal '剩餘空閒產能
#End Region

#Region "變數"
    Private Property PlanSet As DataSet
    Private Property MacData As DataTable
    Private Property ItemData As DataTable
#End Region


#Region "UI"
    Public Sub IniGrid()
        dgcPlan.Dock = DockStyle.Fill
        Dim tmpLayout As New Libs.JS_BandedLayout
        With tmpLayout
            .GridID = "MSV1"
            .BandedGrid = dgvPlan1
            .Layout()
        End With

        ' Groups the planned and actual quantity columns under one header band at visible index 2,
        ' beside the fixed machine band and the scrolling time band.
        Dim tmpBand1 As New Libs.JS_HeaderBand
        With tmpBand1
            .Caption = "Kế hoạch đã xếp"
            .VisibleIndex = 2
            .Columns.Add(dgvPlan1.Columns("PlanQty"))
            .Columns.Add(dgvPlan1.Columns("RealQty"))
        End With

        With dgvPlan1
            .BandFixed.Caption = "Máy sản xuất"
            .BandScroll.Caption = "Thời gian"
            .Bands.Add(tmpBand1)
        End With

        Dim tmpGrid2 As New Libs.JS_GridLayout
        With tmpGrid2
            .GridID = "MSV2"
            .GridView = dgvPlan2
            .GridLayout()
        End With
    End Sub

    Public Sub DataLoad()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMachineScheV_Get1"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            ' The @IsItem flag is the only difference between the two calls: 0 fills MacData and 1
            ' fills ItemData.
            .SqlParaAdd("@IsItem", 0)
            MacData = .ReturnDataTable
        End With
        With Libs.JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "MM_spMachineScheV_Get1"
            .SqlParaClear()
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@IsItem", 1)
            ItemData = .ReturnDataTable
        End With

        '固定化处理
        Libs.JS_Data.JS_FixNull(MacData)
        Libs.JS_Data.JS_FixNull(ItemData)

        PlanSet = New DataSet
        PlanSet.Tables.Clear()
        PlanSet.Tables.Add(MacData)
        PlanSet.Tables.Add(ItemData)

        PlanSet.Relations.Clear()
		Dim tmpCol1 As DataColumn = PlanSet.Tables(0).Columns("MachineID")
		Dim tmpCol2 As DataColumn = PlanSet.Tables(1).Columns("MachineID")
		' DataRelationCollection.Add also creates constraints, so it throws if MachineID repeats
		' in MacData or an item row's MachineID has no machine row.
		PlanSet.Relations.Add("MacCateID", tmpCol1, tmpCol2)

        dgcPlan.DataSource = PlanSet.Tables(0)
        dgcPlan.ForceInitialize()
        ' The level-tree key must equal the relation name added above, or dgvPlan2 is not shown as
        ' the detail of each machine row.
        dgcPlan.LevelTree.Nodes.Add("MacCateID", dgvPlan2)

        dgvPlan2.ViewCaption = "Chi tiết mặt hàng"
        dgvPlan1.BestFitColumns()
		dgvPlan2.BestFitColumns()

        For Each tmpRow As DataRow In MacData.Rows
            ' For example, DayMax 500 with WorkDay 6 gives MacCap 3000, and PlanQty 2800 then
            ' leaves EmptyCap 200; an overbooked machine gets a negative value.
            tmpRow("MacCap") = tmpRow("DayMax") * WorkDay
            tmpRow("EmptyCap") = tmpRow("MacCap") - tmpRow("PlanQty")
        Next

		' These totals are read from the grid's column summaries, not summed from MacData, so they
		' depend on the summary items the layout defines.
		PlannedCap = dgvPlan1.Columns("PlanQty").SummaryItem.SummaryValue
		Capacity = dgvPlan1.Columns("MacCap").SummaryItem.SummaryValue
		EmptyCap = dgvPlan1.Columns("EmptyCap").SummaryItem.SummaryValue

    End Sub
#End Region

#Region "Event"
    Private Sub dgvPlan2_PopupMenuShowing(sender As Object, e As Views.Grid.PopupMenuShowingEventArgs) Handles dgvPlan2.PopupMenuShowing
        ' Hands the detail view's context menu to the shared MenuShowing handler.
        dgvPlan2.MenuShowing(e)
    End Sub
#End Region

End Class
