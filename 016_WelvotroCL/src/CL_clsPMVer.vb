' Manages one list of records as a DataTable exposed through a BindingSource, with server access
' through JS_Common.JS_SVR. ListLoad and ListImp each swap in a fresh table and rebind it, and the
' other row methods depend on that binding. New or copied rows become current through MoveLast and
' are shown with ListRead. ListWrite moves control edits into the row that ListSave, ListDel and
' ListExists fetch with ListPosition.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsPMVer
#Region "Param"
	''' <summary>
	''' Only the value 2 lets ListExists run its server check.
	''' </summary>
	Property iSave As Byte
	Property ListData() As New DataTable
	Property ListBind() As New BindingSource
#End Region
#Region "Event"
	Public Sub ListLoad(_Where As String)
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMVer_Find"
			.SqlParaClear()
			.SqlParaAdd("@Where", _Where)
			' A new DataTable arrives from the server, so the DataSource reassignment below is
			' what makes controls show it.
			ListData = .ReturnDataTable
		End With
		ListBind.DataSource = ListData
	End Sub
	Public Function ListAdd() As DataRow
		' Text columns start empty and flag columns start at 0, so nothing bound or saved holds
		' DBNull.
		Dim _nRow As DataRow = ListData.NewRow
		With _nRow
			.Item("VerID") = ""
			.Item("VerName1") = ""
			.Item("VerName2") = ""
			.Item("IsDefault") = 0
			.Item("IsLocked") = 0
		End With
		ListData.Rows.Add(_nRow)
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListCopy() As DataRow
		Dim _nRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
		' Both flags are cleared on the copy, so a copied default or locked record starts as
		' neither; the other values stay.
		With _nRow
			.Item("IsDefault") = 0
			.Item("IsLocked") = 0
		End With
		ListBind.MoveLast()
		ListRead()
		Return _nRow
	End Function
	Public Function ListDel() As Boolean
		' Deletes by VerID on the server only; ListData keeps the row until it is reloaded.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMVer_Del"
			.SqlParaClear()
			.SqlParaAdd("@VerID", _row("VerID"))
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListSave() As Boolean
		' Reads the current row, so ListWrite or an equivalent must have pushed control values
		' into it first.
		Dim _row As DataRow = ListPosition()
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "CL_spPMVer_Save"
			.SqlParaClear()
			.SqlParaAdd("@VerID", _row("VerID"))
			.SqlParaAdd("@VerName1", _row("VerName1"))
			.SqlParaAdd("@VerName2", _row("VerName2"))
			.SqlParaAdd("@IsDefault", _row("IsDefault"))
			.SqlParaAdd("@IsLocked", _row("IsLocked"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			Return .ExecNonQuery
		End With
	End Function
	Public Function ListExists() As Boolean
		' Returning Nothing here yields False: iSave 0 gives False at once, while iSave 2 with one
		' row found gives True.
		If iSave <> 2 Then Return Nothing
		Dim _row As DataRow = ListPosition()
		Dim _dt As New DataTable
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT VerID FROM CL_tblPMVer WHERE (VerID=@VerID)"
			.SqlParaClear()
			.SqlParaAdd("@VerID", _row("VerID"))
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
			.SqlText = "CL_spPMVer_Imp"
			.SqlParaClear()
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			ListData = .ReturnDataTable
		End With
		ListBind.DataSource = ListData
	End Sub
	Public Sub ListRead()
		' Committing the edit first lets ReadValue reload every binding from the committed row.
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
		' With no rows, the result is a new row that is never added to the table. A Deleted or
		' Detached current row causes AcceptChanges and then a second lookup.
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
		' Reports the binding's item count rather than the table's row count.
		Return ListBind.Count
	End Function
	Public Sub ListPrint()
		Dim _Para As New JS_ParaFR With {.ReportID = "CLXMV"}
		MenuFR.ReportShow(_Para)
	End Sub
#End Region

End Class
