' Sends report requests by menu ID to an item ledger report and turns grid column names into
' dates. "DayNN" names give a day within a given month, and eight-character year-month-day names
' are read directly. HT_clsPeriodList loads the period table into a binding source and saves the
' current row's six workday values through a stored procedure.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Module HT_Libs
	Public Sub FR_Call(paraFR As JS_ParaFR)
		' iReturn is set to 1 before the menu check, so any MenuID other than "HT71C" returns with
		' that value and shows no report.
		paraFR.iReturn = 1
		Select Case paraFR.MenuID
			Case "HT71C" : Item_Ledger(paraFR)
		End Select
	End Sub
	Private Sub Item_Ledger(paraFR As JS_ParaFR)
		With paraFR
			.ReportID = paraFR.MenuID
			.OptionText = "Mặt hàng: " & paraFR.EntryID
		End With
		FR_MenuFR.ReportShow(paraFR)
	End Sub
#Region "Column Date"
	Public Function HT_ColDay(_ColName As String, _Date1 As Date) As Date
		If _ColName.StartsWith("Day") = False Then Return Nothing
		' Characters 4–5 give the day, so the name needs at least five characters. "Day05" gives
		' the 5th of _Date1's month: the 1st plus 4 days. Because DateAdd counts from the 1st,
		' "Day31" in a 30-day month rolls over to the 1st of the next month. A name not starting
		' with "Day" returns Nothing, which becomes Date's default value.
		Dim D As Byte = _ColName.Substring(3, 2)
		Dim D1 As New Date(_Date1.Year, _Date1.Month, 1)
		D1 = DateAdd(DateInterval.Day, D - 1, D1)
		Return D1
	End Function
	Public Function HT_ColDate(_ColName As String) As Date
		' The name must be at least eight characters, laid out as yyyyMMdd. If the first four
		' characters are not numeric, the result is today instead of an error.
		If IsNumeric(_ColName.Substring(0, 4)) = False Then Return Today
		Dim Y As Integer = Int(_ColName.Substring(0, 4))
		Dim M As Byte = _ColName.Substring(4, 2)
		Dim D As Byte = _ColName.Substring(6, 2)
		Dim D1 As New Date(Y, M, D)
		Return D1
	End Function
#End Region
End Module

Public Class HT_clsPeriodList
	Public Property DataList As New DataTable
	Public Property DataBind As New BindingSource

	Public Sub DataLoad()
		With JS_SVR
			.SqlCmdType = Data.CommandType.Text
			.SqlText = "SELECT * FROM AD_tblPeriodList ORDER BY PeriodID"
			.SqlParaClear()
			DataList = .ReturnDataTable
			DataBind.DataSource = DataList
		End With
	End Sub
	Public Function RowPosition() As DataRow
		' With nothing bound, a detached blank row is returned, so DataSave sends that row's
		' values.
		If DataBind.Count <= 0 Then Return DataList.NewRow
		Return CType(DataBind.Current, DataRowView).Row
	End Function
	Public Function DataSave() As Boolean
		Dim dr As DataRow = RowPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "AD_spPeriodList_HT"
			.SqlParaClear()
			.SqlParaAdd("@PeriodID", dr("PeriodID"))
			.SqlParaAdd("@WorkDay1", dr("WorkDay1"))
			.SqlParaAdd("@WorkDay2", dr("WorkDay2"))
			.SqlParaAdd("@WorkDay3", dr("WorkDay3"))
			.SqlParaAdd("@WorkDay4", dr("WorkDay4"))
			.SqlParaAdd("@WorkDay5", dr("WorkDay5"))
			.SqlParaAdd("@WorkDay6", dr("WorkDay6"))
			Return .ExecNonTrans
		End With
	End Function

End Class
