''' <summary>
''' The plan's items still to schedule on machines (the item tab of MM_frmMachineScheA). A double
''' click opens the scheduling dialog on the row; AfterSche is raised once it ends with OK.
''' </summary>
Public Class MM_ucMachineScheA1
	Public Property MenuAllow As Libs.JS_MenuAllow
	Public Property MPMRowID As String

	Public Delegate Sub OnAfterSche()
	Public Event AfterSche As OnAfterSche

	Private Property ItemData As DataTable

	Public Sub IniGrid()
		dgcItem.Dock = DockStyle.Fill
		' The same columns as the orders still to schedule (MM_ucMachineScheV3).
		With New Libs.JS_BandedLayout
			.GridID = "MSV5"
			.BandedGrid = dgvItem
			.Layout()
		End With

		Dim tmpBand1 As New Libs.JS_HeaderBand
		With tmpBand1
			.Caption = "Số lượng"
			.VisibleIndex = 2
			.Columns.Add(dgvItem.Columns("MasterQty"))
			.Columns.Add(dgvItem.Columns("PlannedQty"))
			.Columns.Add(dgvItem.Columns("RemainQty"))
		End With

		With dgvItem
			.BandFixed.Caption = "Đơn hàng"
			.BandScroll.Caption = "Sản phẩm"
			.Bands.Add(tmpBand1)
		End With
	End Sub

	Public Sub DataLoad()
		With Libs.JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "MM_spMachineScheA_Get3"
			.SqlParaClear()
			.SqlParaAdd("@MPMRowID", MPMRowID)
			ItemData = .ReturnDataTable
		End With

		dgcItem.DataSource = ItemData
		dgvItem.BestFitColumns()
	End Sub

	Private Sub dgvItem_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvItem.RowCellClick
		If e.Clicks <= 1 Then Exit Sub

		Dim tmpRow As DataRow = dgvItem.GetDataRow(e.RowHandle)
		With New MM_frmMachineScheB
			.MenuAllow = MenuAllow
			.MPMRowID = MPMRowID
			.PlanRow = tmpRow
			If .ShowDialog() = DialogResult.OK Then RaiseEvent AfterSche()
		End With
	End Sub
End Class
