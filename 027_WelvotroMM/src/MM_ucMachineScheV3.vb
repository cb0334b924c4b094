' Lists the order items of one machine category with their master, planned and remaining
' quantities. A double-click on a row opens MM_frmMachineScheB for that row. When the dialog
' returns OK, AfterSche is raised so the host can reload. MacCateID must be set before DataLoad,
' and MenuAllow is passed through to the dialog.
Imports DevExpress.XtraGrid

Public Class MM_ucMachineScheV3
#Region "屬性"
	Public Property MenuAllow As Libs.JS_MenuAllow     '菜單許可權
	Public Property MacCateID As String   '機台分類ID 
#End Region

#Region "事件"
	Public Delegate Sub OnAfterSche()
	Public Event AfterSche As OnAfterSche
#End Region

#Region "變數"
	Private Property ItemData As DataTable
#End Region


#Region "UI"
	Public Sub IniGrid()
		dgcItem.Dock = DockStyle.Fill
		Dim tmpLayout As New Libs.JS_BandedLayout
		With tmpLayout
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
			.SqlText = "MM_spMachineScheV_Get3"
			.SqlParaClear()
			.SqlParaAdd("@MacCateID", MacCateID)
			' Each call replaces ItemData and rebinds the grid.
			ItemData = .ReturnDataTable
		End With

		dgcItem.DataSource = ItemData

		dgvItem.BestFitColumns()
	End Sub
#End Region

#Region "Event"
	Private Sub dgvItem_RowCellClick(sender As Object, e As Views.Grid.RowCellClickEventArgs) Handles dgvItem.RowCellClick
		' Clicks of one or fewer return here, so only a double-click opens the dialog.
		If e.Clicks <= 1 Then Exit Sub

		Dim tmpRow As DataRow = dgvItem.GetDataRow(e.RowHandle)
		Using frm As New MM_frmMachineScheB

		With frm
			.MenuAllow = MenuAllow
			.MPMRowID = tmpRow("MPMRowID")
			' The dialog gets the bound DataRow itself along with its MPMRowID.
			.PlanRow = tmpRow

			If .ShowDialog() = DialogResult.OK Then
				' The event is raised only when the dialog returns OK, so a cancelled dialog
				' triggers no refresh.
				RaiseEvent AfterSche()
			End If
		End With
		End Using
	End Sub
#End Region


End Class
