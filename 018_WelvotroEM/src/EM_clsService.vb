' Manages service records the same way: a DataTable exposed through a BindingSource, with the
' shared JS_SVR object configured fresh for each stored procedure or query. ListPosition is the
' common entry point that picks the record each operation works on, so moving the binding changes
' the target of save, delete, reference and existence checks. ListQuery either rebuilds the table
' or merges one refreshed row into the current one, depending on its flag. Text comparison mode
' makes string equality here case-insensitive.
Option Compare Text

Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EM_clsService
	Public Property MenuID As String
	Public Property iSave As Byte

	Public Property ListData As DataTable
	Public Property ListBind As BindingSource

	Sub New()
		ListData = New DataTable
		ListBind = New BindingSource
	End Sub

	Private Sub ListQuery(where As String, isTemp As Boolean)
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spService_Find"
			.SqlParaClear()
			.SqlParaAdd("@Where", where)

			' The refreshed first row is merged into the current row through JS_UpdateRow, keyed
			' on ServiceID, so the table and the position stay as they are.
			If isTemp Then
				Dim dt As DataTable = .ReturnDataTable

				If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
					JS_UpdateRow(dt.Rows(0), ListPosition(), "ServiceID")
				End If
			Else
				' Rebinding here makes bound controls show the new table.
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
		' Quotes in the key are doubled, so O'K is sent as ServiceID='O''K'.
		Dim where As String = " WHERE (ServiceID='" & dr("ServiceID").ToString().Replace("'", "''") & "')"
		ListQuery(where, True)
	End Sub

	Function ListAdd() As DataRow
		Dim dr As DataRow = ListData.NewRow
		JS_FixNull(dr)
		ListData.Rows.Add(dr)
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function

	Function ListCopy() As DataRow
		' JS_CopyRow receives the table and the current position and returns the row used here.
		' Only IsLocked is reset, and ServiceID is left as JS_CopyRow produced it.
		Dim dr As DataRow = JS_CopyRow(ListData, ListBind.Position)
		JS_FixNull(dr)
		dr("IsLocked") = 0
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function

	Function ListDel() As Boolean
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spService_Del"
			.SqlParaClear()
			' The menu ID travels with the key to the delete procedure.
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@ServiceID", dr("ServiceID"))

			Return .ExecNonTrans
		End With
	End Function

	Function ListSave() As Boolean
		Dim dr As DataRow = ListPosition()

		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spService_Save"
			.SqlParaClear()
			.SqlParaAdd("@ServiceID", dr("ServiceID"))
			.SqlParaAdd("@ServiceName1", dr("ServiceName1"))
			.SqlParaAdd("@ServiceName2", dr("ServiceName2"))
			.SqlParaAdd("@IsLocked", dr("IsLocked"))

			.SqlParaAdd("@CreatorID", JS_LoginID)
			' iSave is forwarded as is; the procedure receives the login ID as creator.
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@MenuID", MenuID)

			Return .ExecNonTrans
		End With
	End Function

	Function ListRef() As Boolean
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spService_Ref"
			.SqlParaClear()
			.SqlParaAdd("@ServiceID", dr("ServiceID"))

			Dim dt1 As DataTable = .ReturnDataTable
			' A RefCounted above zero in the first result row yields True.
			If dt1.Rows(0)("RefCounted") > 0 Then
				Return True
			End If
			Return False
		End With
	End Function

	Function ListExists() As Boolean
		' The duplicate-key lookup runs only when iSave is 2.
		If iSave <> 2 Then Return False
		Dim drTemp As DataRow = ListPosition()
		Dim dtTemp As New DataTable

		With JS_SVR
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT ServiceID FROM EM_tblService WHERE (ServiceID=@ServiceID)"
			.SqlParaClear()
			.SqlParaAdd("@ServiceID", drTemp("ServiceID"))
			dtTemp = .ReturnDataTable
		End With

		If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
			Return True
		End If
		Return False
	End Function

	Sub ListImp()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "EM_spService_Imp"
			.SqlParaClear()
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			ListData = .ReturnDataTable
			ListBind.DataSource = ListData
		End With
	End Sub

	Function ListPosition() As DataRow
		Dim dr As DataRow

		' An empty binding yields a fresh unattached row filled by JS_FixNull. A Deleted or
		' Detached current row causes AcceptChanges and a repeat lookup.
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
		' Commits pending edits, then reloads each bound control from the current row.
		ListBind.EndEdit()
		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.ReadValue()
		Next
	End Sub

	Sub ListWrite()
		' Writes control values back to the row after ending the edit.
		ListBind.EndEdit()

		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.WriteValue()
		Next
	End Sub

	Function ListCount() As Integer
		If ListData Is Nothing Then
			Return 0
		Else
			' Counts every row in the table, including rows marked deleted but not yet accepted.
			Return ListData.Rows.Count
		End If
	End Function

	Sub ListPrint()
		Dim prFR As New JS_ParaFR
		' MenuID doubles as the report ID.
		prFR.ReportID = MenuID
		Call FR_MenuFR.ReportShow(prFR)
	End Sub

End Class
