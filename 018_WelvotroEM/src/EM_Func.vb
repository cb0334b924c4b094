' Copies the StructureID and StructureText values from the first selected grid row onto each other
' selected row, but only when the grid is editable and the StructureText column has focus.
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Module EM_Func

	Public Sub EM_CopyStructure(dgv As JS_GridView)
		With dgv
			If .OptionsBehavior.ReadOnly Then Exit Sub
			If Not .OptionsBehavior.Editable Then Exit Sub

			If .GetSelectedCells.Count <= 0 Then Exit Sub

			If Not .FocusedColumn.Name.Equals("StructureText") Then Exit Sub

			' At least two selected rows are needed: one source and one target.
			If .GetSelectedRows.Count <= 1 Then Exit Sub

			Dim row As DataRow = .GetDataRow(.GetSelectedRows(0))
			' The loop starts at index 1, so the source row is never overwritten with its own
			' values.
			For i As Integer = 1 To .GetSelectedRows.Count - 1
				Dim rowTemp = .GetDataRow(.GetSelectedRows(i))
				rowTemp("StructureID") = row("StructureID")
				rowTemp("StructureText") = row("StructureText")
			Next
		End With
	End Sub


End Module
