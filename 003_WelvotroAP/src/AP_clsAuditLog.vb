' Collects one audit entry and saves it, with the logged-in user's ID, by calling the
' AP_spAuditLog_Save stored procedure through the shared JS_SVR object.
Imports Welvotro.Libs
Public Class AP_clsAuditLog
	Public Property MenuID As String
	Public Property ActionID As String = ""
	Public Property MRowID As String = ""
	Public Property EntryID As String = ""
	Public Property Notes As String = ""
	Public Property EntryValue As Decimal = 0
	Public Function DataSave() As Boolean
		With JS_Common.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "AP_spAuditLog_Save"
			' JS_SVR is shared, so parameters left from earlier calls are cleared before this
			' entry's are added.
			.SqlParaClear()
			.SqlParaAdd("@UserID", JS_Common.JS_LoginID)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@ActionID", ActionID)
			.SqlParaAdd("@MRowID", MRowID)
			.SqlParaAdd("@EntryID", EntryID)
			.SqlParaAdd("@EntryValue", EntryValue)
			.SqlParaAdd("@Notes", Notes)
			.SqlParaAdd("@Return", 1)
			Return .ExecNonTrans()
		End With
	End Function

End Class
