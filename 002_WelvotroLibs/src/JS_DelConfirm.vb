''' <summary>
''' Confirms a deletion by making the user retype a random four-digit code shown on load, with the
''' grid set up for multi-selection; OK closes with DialogResult.OK only on an exact match.
''' </summary>
Public Class JS_DelConfirm
	Private Sub Grid()
		dgcList.Dock = DockStyle.Fill
		Dim nLayout As New JS_GridLayout
		With nLayout
			.GridID = MenuAllow.MenuID
			.GridView = dgvList
			.Layout()
		End With

		dgvList.OptionsSelection.MultiSelect = True
		dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
		dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
	End Sub

	Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
		Grid()
		' The upper bound of Next is exclusive, so the code runs from 1000 to 9998.
		lblCode.Text = CStr(New Random().Next(1000, 9999))
	End Sub

	Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
		' Clears any error mark left by an earlier wrong attempt.
		JS_Common.JS_ErrorPro.Clear()
		' The match is an exact string compare, so stray spaces fail it and the dialog stays open.
		If lblCode.Text.Equals(txtCode.Text) Then
			Me.DialogResult = DialogResult.OK
		Else
			JS_Common.JS_ErrorPro.SetError(txtCode, "Mã xác nhận không khớp.")
		End If
	End Sub

	Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub
End Class
