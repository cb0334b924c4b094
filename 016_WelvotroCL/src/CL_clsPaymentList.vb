' Backs one list of records with a DataTable bound through a BindingSource and calls
' JS_Common.JS_SVR for find, save, delete, existence check and import. ListLoad and ListImp swap
' in a new table and rebind it, so they come before the row methods. ListAdd and ListCopy make the
' last row current and refresh the controls from it. ListWrite sends control values back into the
' row that ListSave, ListDel and ListExists take from ListPosition, which also covers an empty
' table or a missing position.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsPaymentList
#Region "Param"
	''' <summary>
	''' ListExists consults the server only when this equals 2.
	''' </summary>
	Property iSave As Byte
	Property ListData() As New DataTable
	Property ListBind() As New BindingSource
#End Region
#Region "Event"
	Public Sub ListLoad(_Where As String)
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPaymentList_Find"
			.SqlParaClear()
			.SqlParaAdd("@Where", _Where)
			' The result is a new table, so ListBind is rebound to it below.
			ListData = .ReturnDataTable
		End With
		ListBind.DataSource = ListData
	End Sub
	Public Function ListAdd() As DataRow
		' Code columns start empty and day, discount and lock values start at 0, so every save
		' parameter has a non-null value.
		Dim _nRow As DataRow = ListData.NewRow()
		With _nRow
			.Item("PaymentID") = ""
			.Item("PaymentName1") = ""
			.Item("PaymentName2") = ""
			.Item("DueDayCode") = ""
			.Item("DueDayValue") = 0
			.Item("DebtDayCode") = ""
			.Item("DebtDayValue") = 0
			.Item("DisDay") = 0
			.Item("DisPer") = 0
			.Item("IsLocked") = 0
		End With
		ListData.Rows.Add(_nRow)
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListCopy() As DataRow
		' Only IsLocked is cleared on the copy; due, debt and discount settings are kept.
		Dim _nRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
		With _nRow
			.Item("IsLocked") = 0
		End With
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListDel() As Boolean
		' Deletes the server record by PaymentID; the local table and binding are not changed.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPaymentList_Del"
			.SqlParaClear()
			.SqlParaAdd("@PaymentID", _row("PaymentID"))
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListSave() As Boolean
		' Sends the current row's columns plus JS_LoginID, so edits have to be in the row, for
		' example through ListWrite, before this runs.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPaymentList_Save"
			.SqlParaClear()
			.SqlParaAdd("@PaymentID", _row("PaymentID"))
			.SqlParaAdd("@PaymentName1", _row("PaymentName1"))
			.SqlParaAdd("@PaymentName2", _row("PaymentName2"))
			.SqlParaAdd("@DueDayCode", _row("DueDayCode"))
			.SqlParaAdd("@DueDayValue", _row("DueDayValue"))
			.SqlParaAdd("@DebtDayCode", _row("DebtDayCode"))
			.SqlParaAdd("@DebtDayValue", _row("DebtDayValue"))
			.SqlParaAdd("@DisDay", _row("DisDay"))
			.SqlParaAdd("@DisPer", _row("DisPer"))
			.SqlParaAdd("@IsLocked", _row("IsLocked"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListExists() As Boolean
		' Nothing converts to False in a Boolean function, so iSave 1 returns False without a
		' query. With iSave 2 and a matching PaymentID, one row gives True.
		If iSave <> 2 Then Return Nothing
		Dim _row As DataRow = ListPosition()
		Dim _dt As New DataTable
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT PaymentID FROM CL_tblPaymentList WHERE (PaymentID=@PaymentID)"
			.SqlParaClear()
			.SqlParaAdd("@PaymentID", _row("PaymentID"))
			_dt = .ReturnDataTable
		End With
		If _dt.Rows.Count > 0 Then
			Return True
		Else
			Return False
		End If
	End Function
	Public Sub ListRead()
		' Pending edits are committed first, then ReadValue reloads every bound control from the
		' current row.
		ListBind.EndEdit()
		For Each _bind As Binding In ListBind.CurrencyManager.Bindings
			_bind.ReadValue()
		Next
	End Sub
	Public Sub ListWrite()
		' WriteValue copies each control's value into the current row after the edit is ended.
		ListBind.EndEdit()
		For Each _bind As Binding In ListBind.CurrencyManager.Bindings
			_bind.WriteValue()
		Next
	End Sub
	''' <summary>
	''' With no rows or no current position, this returns a new row that is never added to the table. A row at the position
	''' that is Deleted or Detached triggers AcceptChanges, which drops deleted rows, and then the
	''' lookup is repeated.
	''' </summary>
	Public Function ListPosition() As DataRow
		' Position -1 means no current item, so that case falls through to the unattached new row.
		If ListData.Rows.Count > 0 AndAlso ListBind.Position >= 0 Then
			Dim _row As DataRow = CType(ListBind.Current, DataRowView).Row
			If _row.RowState = DataRowState.Deleted OrElse _row.RowState = DataRowState.Detached Then
				ListData.AcceptChanges()
				' After AcceptChanges the binding can point at a different row, so the lookup
				' starts over.
				_row = ListPosition()
			End If
			Return _row
		End If
		Return ListData.NewRow()
	End Function
	Public Function ListCount() As Integer
		' Counts items in the binding's list rather than ListData.Rows.
		Return ListBind.Count
	End Function
	Public Sub ListPrint()
		Dim _Para As New JS_ParaFR With {.ReportID = "CLM"}
		MenuFR.ReportShow(_Para)
	End Sub
#End Region

End Class
