' Keeps model records in an in-memory table bound to a BindingSource. Every load, save, delete,
' reference check and import goes through the shared JS_SVR object, and each call first sets the
' command type, the text and a fresh parameter list. Most operations read the row returned by
' ListPosition, so the binding's current position decides which record is edited, saved or
' deleted. ListLoad and ListImp replace the whole table, while ListEdit refreshes only the current
' row in place. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EM_clsModel
	Public Property MenuID As String
	''' <summary>
	''' Passed to the save procedure unchanged; ListExists only queries the database when this
	''' equals 2.
	''' </summary>
	Public Property iSave As Byte

	''' <summary>
	''' Replaced by ListLoad and ListImp, and each time ListBind.DataSource is pointed at the new
	''' table so bound controls follow it.
	''' </summary>
	Public Property ListData As DataTable
	Public Property ListBind As BindingSource
	Sub New()
		ListBind = New BindingSource
		ListData = New DataTable
	End Sub

	''' <summary>
	''' With IsTemp true, only the first returned row is handed to JS_UpdateRow with the current row
	''' and the key column name, and the rest of the table is left alone. With IsTemp false, the
	''' table is swapped out and rebound.
	''' </summary>
	Private Sub ListQuery(where As String, IsTemp As Boolean)
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spModel_Find"
			.SqlParaClear()
			.SqlParaAdd("@Where", where)

			If IsTemp Then
				Dim dt As DataTable = .ReturnDataTable
				If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
					JS_UpdateRow(dt.Rows(0), ListPosition, "ModelID")
				End If
			Else
				ListData = .ReturnDataTable
				ListBind.DataSource = ListData
			End If
		End With

	End Sub

	Sub ListLoad(where As String)
		ListQuery(where, False)
	End Sub

	Sub ListEdit()
		Dim dr As DataRow = ListPosition()
		' Single quotes are doubled so that an ID such as O'K becomes WHERE (ModelID='O''K') and
		' stays one string literal.
		Dim where As String = " WHERE (ModelID='" & dr("ModelID").ToString().Replace("'", "''") & "')"
		ListQuery(where, True)
	End Sub

	Function ListAdd() As DataRow
		' The row is added to the table before MoveLast so the move lands on it, then ListRead
		' refreshes the bound controls from it.
		Dim dr As DataRow = ListData.NewRow
		JS_FixNull(dr)
		ListData.Rows.Add(dr)
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function

	Function ListCopy() As DataRow
		Dim drSrc As DataRow = ListPosition()
		Dim drTgt As DataRow = ListData.NewRow

		JS_FixNull(drTgt)
		JS_CopyRow(drSrc, drTgt)
		With drTgt
			' The key is blanked and the lock flag cleared, so the copy does not carry the
			' source's ID or locked state.
			.Item("ModelID") = ""
			.Item("IsLocked") = 0
		End With
		ListData.Rows.Add(drTgt)
		ListBind.MoveLast()
		ListRead()
		Return drTgt
	End Function

	Function ListDel() As Boolean
		Dim dr As DataRow = ListPosition()

		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spModel_Del"
			.SqlParaClear()
			.SqlParaAdd("@ModelID", dr("ModelID"))
			.SqlParaAdd("@MenuID", MenuID)
			Return .ExecNonTrans
		End With
	End Function

	Function ListSave() As Boolean
		Dim dr As DataRow = ListPosition()

		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spModel_Save"
			.SqlParaClear()
			.SqlParaAdd("@ModelID", dr("ModelID"))
			.SqlParaAdd("@ModelName1", dr("ModelName1"))
			.SqlParaAdd("@ModelName2", dr("ModelName2"))
			.SqlParaAdd("@MacCateID", dr("MacCateID"))

			.SqlParaAdd("@ShiftEmp", dr("ShiftEmp"))
			.SqlParaAdd("@ShiftHour", dr("ShiftHour"))
			.SqlParaAdd("@WorkShift", dr("WorkShift"))
			.SqlParaAdd("@WorkDay", dr("WorkDay"))
			.SqlParaAdd("@IsLocked", dr("IsLocked"))

			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@MenuID", MenuID)
			Return .ExecNonTrans
		End With
	End Function

	Sub ListImp()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spModel_Imp"
			.SqlParaClear()
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			ListData = .ReturnDataTable
			ListBind.DataSource = ListData
		End With
	End Sub

	Function ListRef() As Boolean
		Dim dr As DataRow = ListPosition()

		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spModel_Ref"
			.SqlParaClear()
			.SqlParaAdd("@ModelID", dr("ModelID"))

			Dim dt1 As DataTable = .ReturnDataTable
			' Only the first result row is read; a RefCounted above zero means the current model
			' is referenced.
			If dt1.Rows(0)("RefCounted") > 0 Then
				Return True
			End If
			Return False
		End With
	End Function

	Function ListExists() As Boolean
		' Any iSave other than 2 skips the lookup and reports False.
		If iSave <> 2 Then Return False
		Dim drTemp As DataRow = ListPosition()
		Dim dtTemp As New DataTable

		With JS_SVR
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT ModelID FROM EM_tblModel WHERE (ModelID=@ModelID)"
			.SqlParaClear()
			.SqlParaAdd("@ModelID", drTemp("ModelID"))
			dtTemp = .ReturnDataTable
		End With

		If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
			Return True
		End If
		Return False
	End Function


	Function ListPosition() As DataRow
		Dim dr As DataRow

		' With no current position, a blank row that is never added to the table is returned. A
		' current row already Deleted or Detached triggers AcceptChanges, which drops deleted
		' rows, and then the lookup runs again on the new current row.
		If ListBind.Position < 0 Then
			dr = ListData.NewRow
			JS_FixNull(dr)
		Else
			dr = CType(ListBind.Current, DataRowView).Row
			If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
				ListData.AcceptChanges()
				dr = ListPosition()
			End If
		End If
		Return dr
	End Function

	Sub ListRead()
		' EndEdit commits pending edits before each binding re-reads its control from the current
		' row.
		ListBind.EndEdit()
		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.ReadValue()
		Next
	End Sub

	Sub ListWrite()
		' Pushes control values into the current row, the reverse of ListRead.
		ListBind.EndEdit()
		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.WriteValue()
		Next
	End Sub

	Function ListCount() As Integer
		If ListBind Is Nothing Then
			Return 0
		Else
			' Counts rows as seen through the binding source.
			Return ListBind.Count
		End If
	End Function
	Sub ListPrint()
		Dim prFR As New JS_ParaFR
		' The report is chosen by MenuID alone.
		prFR.ReportID = MenuID
		Call FR_MenuFR.ReportShow(prFR)
	End Sub
End Class
