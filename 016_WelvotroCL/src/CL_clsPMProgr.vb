' Keeps a list of records in a DataTable, shows them through a BindingSource, and uses
' JS_Common.JS_SVR to find, save, delete, check and import them. ListLoad or ListImp replaces
' ListData and rebinds ListBind, so one of them must run before the row methods. ListAdd and
' ListCopy move to the last row and push its values into the bound controls. ListWrite copies
' control values back into the current row, and ListSave, ListDel and ListExists read that row
' through ListPosition.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsPMProgr
#Region "Param"
	''' <summary>
	''' Mode flag: ListExists queries the server only when this is 2.
	''' </summary>
	Property iSave As Byte
	Property ListData() As New DataTable
	Property ListBind() As New BindingSource
#End Region
#Region "Event"
	Public Sub ListLoad(_Where As String)
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMProgr_Find"
			.SqlParaClear()
			.SqlParaAdd("@Where", _Where)
			' ListData is replaced here, not filled, so ListBind has to be pointed at the new
			' table afterwards.
			ListData = .ReturnDataTable
		End With
		ListBind.DataSource = ListData
	End Sub
	Public Function ListAdd() As DataRow
		' Each column gets an empty or zero value, so bound controls and the save parameters never
		' see DBNull for them.
		Dim _nRow As DataRow = ListData.NewRow
		With _nRow
			.Item("ProgrID") = ""
			.Item("ProgrName1") = ""
			.Item("ProgrName2") = ""
			.Item("IsLocked") = 0
		End With
		ListData.Rows.Add(_nRow)
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListCopy() As DataRow
		' Only IsLocked is reset on the copy; every other copied value is kept.
		Dim _nRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
		With _nRow
			.Item("IsLocked") = 0
		End With
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListDel() As Boolean
		' Only the server record is deleted; the local table and binding are left as they are.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMProgr_Del"
			.SqlParaClear()
			.SqlParaAdd("@ProgrID", _row("ProgrID"))
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListSave() As Boolean
		' Values come from the current row, so control edits must already have been written into
		' it, for example by ListWrite.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMProgr_Save"
			.SqlParaClear()
			.SqlParaAdd("@ProgrID", _row("ProgrID"))
			.SqlParaAdd("@ProgrName1", _row("ProgrName1"))
			.SqlParaAdd("@ProgrName2", _row("ProgrName2"))
			.SqlParaAdd("@IsLocked", _row("IsLocked"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListExists() As Boolean
		' Nothing in a Boolean function is False, so iSave 1 returns False without a query. With
		' iSave 2 and one matching row, Count 1 > 0 gives True.
		If iSave <> 2 Then Return Nothing
		Dim _row As DataRow = ListPosition()
		Dim _dt As New DataTable
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT ProgrID FROM CL_tblPMProgr WHERE (ProgrID=@ProgrID)"
			.SqlParaClear()
			.SqlParaAdd("@ProgrID", _row("ProgrID"))
			_dt = .ReturnDataTable
		End With
		If _dt.Rows.Count > 0 Then
			Return True
		Else
			Return False
		End If
	End Function
	Public Sub ListImp()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMProgr_Imp"
			.SqlParaClear()
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			ListData = .ReturnDataTable
		End With
		ListBind.DataSource = ListData
	End Sub
	Public Sub ListRead()
		' EndEdit commits any pending edit before ReadValue refreshes each bound control from the
		' current row.
		ListBind.EndEdit()
		For Each _bind As Binding In ListBind.CurrencyManager.Bindings
			_bind.ReadValue()
		Next
	End Sub
	Public Sub ListWrite()
		ListBind.EndEdit()
		For Each _bind As Binding In ListBind.CurrencyManager.Bindings
			_bind.WriteValue()
		Next
	End Sub
	Public Function ListPosition() As DataRow
		' A Deleted or Detached current row makes AcceptChanges run and the lookup repeat. With no
		' rows, a new row that is never added to the table is returned.
		If ListData.Rows.Count > 0 Then
			Dim _row As DataRow = CType(ListBind.Current, DataRowView).Row
			If _row.RowState = DataRowState.Deleted OrElse _row.RowState = DataRowState.Detached Then
				ListData.AcceptChanges()
				_row = ListPosition()
			End If
			Return _row
		End If
		Return ListData.NewRow()
	End Function
	Public Function ListCount() As Integer
		' Counts the items in the binding's list, not ListData.Rows.
		Return ListBind.Count
	End Function
	Public Sub ListPrint()
		Dim _Para As New JS_ParaFR With {.ReportID = "CLMP"}
		MenuFR.ReportShow(_Para)
	End Sub
#End Region

End Class
