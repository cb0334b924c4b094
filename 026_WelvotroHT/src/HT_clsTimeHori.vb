' Manages a list of timesheet headers and, for the selected header, a detail table of per-employee
' rows with values in Day01 to Day31. Every database call goes through the shared JS_SVR object:
' the method sets the command type and text, clears the parameters, adds its own, then executes.
' ListPosition is how each operation finds the current header, so ListBind's position decides what
' the Detail, delete, save and print methods act on. SessionID, MenuID and iSave are passed
' straight into the procedures, so callers set them before saving.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HT_clsTimeHori
	Public Property SessionID As String
	Public Property MenuID As String
	Public Property iSave As Byte
	Public Property ListData As New DataTable
	Public Property ListBind As New BindingSource
	Public Property DetailData As New DataTable

#Region "List"
	''' <summary>
	''' With IsTemp, only the first returned row is merged into the current list row, matched by
	''' MRowID, so ListData and its bindings stay in place. Otherwise ListData is replaced by a new
	''' table and rebound.
	''' </summary>
	Private Sub ListQuery(where As String, IsTemp As Boolean)
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHori_Find"
			.SqlParaClear()
			.SqlParaAdd("@UserID", JS_LoginID)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@Where", where)
			If IsTemp Then
				Dim dtD As DataTable = .ReturnDataTable
				If dtD IsNot Nothing AndAlso dtD.Rows.Count > 0 Then
					JS_UpdateRow(dtD.Rows(0), ListPosition, "MRowID")
				End If
			Else
				ListData = .ReturnDataTable
				ListBind.DataSource = ListData
			End If
		End With
	End Sub
	Public Sub ListLoad(where As String)
		ListQuery(where, False)
	End Sub
	Public Sub ListEdit()
		Dim dr As DataRow = ListPosition()
		' Refreshes only the current header. Apostrophes are doubled so an MRowID containing one
		' stays inside the SQL string literal.
		Dim where As String = " WHERE (H.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
		ListQuery(where, True)
	End Sub
	Public Function ListAdd() As DataRow
		' A new header gets default dates from JS_CurrentDate, iApp 3, and the logged-in user as
		' creator. MoveLast makes it current, and ListRead pushes its values into the bound
		' controls.
		Dim dr As DataRow = ListData.NewRow
		JS_FixNull(dr)
		With dr
			.Item("Date1") = JS_Date1(JS_CurrentDate)
			.Item("Date2") = JS_Date2(JS_CurrentDate)
			.Item("iApp") = 3
			.Item("CreatorID") = JS_LoginID
		End With
		ListData.Rows.Add(dr)
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function
	Public Function ListCopy() As DataRow
		Dim dr As DataRow = ListPosition()
		Dim drNew As DataRow = ListData.NewRow
		JS_FixNull(drNew)
		JS_CopyRow(dr, drNew)
		With drNew
			' A blank MRowID makes the copy a new header. ListSave later fills in the MRowID that
			' the procedure returns.
			.Item("MRowID") = ""
			.Item("CreatorID") = JS_LoginID
		End With
		ListData.Rows.Add(drNew)
		ListBind.MoveLast()
		ListRead()
		Return drNew
	End Function
	Public Function ListDel() As Boolean
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHori_Del"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@MenuID", MenuID)
			Return .ExecNonTrans
		End With
	End Function
	Public Function ListSave() As Boolean
		Dim dtS As New DataTable
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHori_Save"
			.SqlParaClear()
			' CreatorID is always the current login here, not the row's stored value.
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@BranchID", dr("BranchID"))
			.SqlParaAdd("@DepartID", dr("DepartID"))
			.SqlParaAdd("@Date1", dr("Date1"))
			.SqlParaAdd("@Date2", dr("Date2"))
			.SqlParaAdd("@Memo1", dr("Memo1"))
			.SqlParaAdd("@Memo2", dr("Memo2"))
			.SqlParaAdd("@iApp", dr("iApp"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@SessionID", SessionID)
			dtS = .ReturnDataTable
		End With
		' The returned MRowID is written back so later calls, such as DetailLoad, Detail_Set and
		' ListDel, target the saved header. The result is the row's IsReturn value, and False when
		' no row comes back.
		If dtS IsNot Nothing AndAlso dtS.Rows.Count > 0 Then
			dr("MRowID") = dtS.Rows(0)("MRowID")
			ListRead()
			Return dtS.Rows(0)("IsReturn")
		End If
		Return False
	End Function
	Public Function ListPosition() As DataRow
		' With no current item, a detached blank row is returned, and callers still read its
		' columns as parameters.
		If ListBind.Position < 0 Then
			Dim drv As DataRow = ListData.NewRow
			JS_FixNull(drv)
			Return drv
		Else
			Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
			' AcceptChanges removes deleted rows from the table, so the recursive call reads
			' whatever row has become current.
			If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
				ListData.AcceptChanges()
				Return ListPosition()
			Else
				Return dr
			End If
		End If
	End Function
	Public Sub ListRead()
		' EndEdit commits the pending edit first. ReadValue then copies data-source values into
		' the controls; ListWrite does the reverse with WriteValue.
		ListBind.EndEdit()
		For Each b As Binding In ListBind.CurrencyManager.Bindings
			b.ReadValue()
		Next
	End Sub
	Public Sub ListWrite()
		ListBind.EndEdit()
		For Each b As Binding In ListBind.CurrencyManager.Bindings
			b.WriteValue()
		Next
	End Sub
	Public Function ListCount() As Integer
		If ListBind Is Nothing Then Return 0
		Return ListBind.Count
	End Function
	Public Sub ListPrint()
		' The report is shown only if HT_prtTimeHori succeeds for the current header. The report
		' parameters carry only the ReportID.
		If RunSP() = False Then Return
		Dim para As New JS_ParaFR
		para.ReportID = MenuID
		FR_MenuFR.ReportShow(para)
	End Sub
	Private Function RunSP() As Boolean
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_prtTimeHori"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@OutputName", JS_OutputName)
			Return .ExecNonTrans
		End With
	End Function
#End Region

#Region "Detail"
	Public Sub DetailLoad()
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHoriDetail_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@IsTemp", 0)
			' DetailLoad, Detail_Excel, Detail_Get and Detail_Set each assign a new table, so any
			' grid bound to the old DetailData must be rebound.
			DetailData = .ReturnDataTable
		End With
	End Sub
	Public Function DetailSave() As Boolean
		' Every unchanged row is marked Added, so the whole grid, not only edited rows, is in a
		' changed state when handed to TableSave. Deleted rows are skipped.
		For i As Integer = 0 To DetailData.Rows.Count - 1
			If DetailData.Rows(i).RowState = DataRowState.Deleted Then
				Continue For
			End If
			If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
				DetailData.Rows(i).SetAdded()
			End If
			DetailData.Rows(i).EndEdit()
		Next
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHoriDetail_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			' Each parameter is paired with the DetailData column of the same name, so every row
			' supplies its own employee, shift, time code and 31 day values.
			.SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
			.SqlParaAdd("@ShiftID", SqlDbType.VarChar, 20, "ShiftID")
			.SqlParaAdd("@TimeID", SqlDbType.VarChar, 2, "TimeID")
			.SqlParaAdd("@Day01", SqlDbType.Decimal, 18, "Day01")
			.SqlParaAdd("@Day02", SqlDbType.Decimal, 18, "Day02")
			.SqlParaAdd("@Day03", SqlDbType.Decimal, 18, "Day03")
			.SqlParaAdd("@Day04", SqlDbType.Decimal, 18, "Day04")
			.SqlParaAdd("@Day05", SqlDbType.Decimal, 18, "Day05")
			.SqlParaAdd("@Day06", SqlDbType.Decimal, 18, "Day06")
			.SqlParaAdd("@Day07", SqlDbType.Decimal, 18, "Day07")
			.SqlParaAdd("@Day08", SqlDbType.Decimal, 18, "Day08")
			.SqlParaAdd("@Day09", SqlDbType.Decimal, 18, "Day09")
			.SqlParaAdd("@Day10", SqlDbType.Decimal, 18, "Day10")
			.SqlParaAdd("@Day11", SqlDbType.Decimal, 18, "Day11")
			.SqlParaAdd("@Day12", SqlDbType.Decimal, 18, "Day12")
			.SqlParaAdd("@Day13", SqlDbType.Decimal, 18, "Day13")
			.SqlParaAdd("@Day14", SqlDbType.Decimal, 18, "Day14")
			.SqlParaAdd("@Day15", SqlDbType.Decimal, 18, "Day15")
			.SqlParaAdd("@Day16", SqlDbType.Decimal, 18, "Day16")
			.SqlParaAdd("@Day17", SqlDbType.Decimal, 18, "Day17")
			.SqlParaAdd("@Day18", SqlDbType.Decimal, 18, "Day18")
			.SqlParaAdd("@Day19", SqlDbType.Decimal, 18, "Day19")
			.SqlParaAdd("@Day20", SqlDbType.Decimal, 18, "Day20")
			.SqlParaAdd("@Day21", SqlDbType.Decimal, 18, "Day21")
			.SqlParaAdd("@Day22", SqlDbType.Decimal, 18, "Day22")
			.SqlParaAdd("@Day23", SqlDbType.Decimal, 18, "Day23")
			.SqlParaAdd("@Day24", SqlDbType.Decimal, 18, "Day24")
			.SqlParaAdd("@Day25", SqlDbType.Decimal, 18, "Day25")
			.SqlParaAdd("@Day26", SqlDbType.Decimal, 18, "Day26")
			.SqlParaAdd("@Day27", SqlDbType.Decimal, 18, "Day27")
			.SqlParaAdd("@Day28", SqlDbType.Decimal, 18, "Day28")
			.SqlParaAdd("@Day29", SqlDbType.Decimal, 18, "Day29")
			.SqlParaAdd("@Day30", SqlDbType.Decimal, 18, "Day30")
			.SqlParaAdd("@Day31", SqlDbType.Decimal, 18, "Day31")
			Return .TableSave(DetailData)
		End With
	End Function
	Public Function DetailNew() As DataRow
		' The row is appended to whichever table DetailData currently holds.
		Dim dr As DataRow = DetailData.NewRow
		JS_FixNull(dr)
		DetailData.Rows.Add(dr)
		Return dr
	End Function
	Public Sub Detail_Excel()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			' Reads rows staged under JS_OutputName; the selected header is not used.
			.SqlText = "HT_spTimeHoriDetail_Imp"
			.SqlParaClear()
			.SqlParaAdd("@OutputName", JS_OutputName)
			DetailData = .ReturnDataTable
		End With
	End Sub
	Public Sub Detail_Get()
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			' Builds details from the header's branch, department and date range. Detail_Set
			' instead uses the header's MRowID and the session.
			.SqlText = "HT_spTimeHoriDetail_Get"
			.SqlParaClear()
			.SqlParaAdd("@BranchID", dr("BranchID"))
			.SqlParaAdd("@DepartID", dr("DepartID"))
			.SqlParaAdd("@Date1", dr("Date1"))
			.SqlParaAdd("@Date2", dr("Date2"))
			DetailData = .ReturnDataTable
		End With
	End Sub
	Public Sub Detail_Set()
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeHoriDetail_Set"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@Date1", dr("Date1"))
			.SqlParaAdd("@Date2", dr("Date2"))
			DetailData = .ReturnDataTable
		End With
	End Sub
	Public Function DetailErrors() As Boolean
		Dim dr As DataRow = ListPosition()
		Dim dtE As DataTable
		With JS_SVR
			.SqlCmdType = Data.CommandType.StoredProcedure
			.SqlText = "HT_spTimeSheet_Err"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@Date1", dr("Date1"))
			.SqlParaAdd("@Date2", dr("Date2"))
			dtE = .ReturnDataTable
		End With
		' An empty result means no conflicts and returns False. Otherwise a modal dialog lists the
		' employees whose timekeeping is duplicated, and the method returns True after the dialog
		' closes.
		If dtE.Rows.Count <= 0 Then Return False
		Dim frm As New AP.AP_frmShowData
		With frm
			.GridID = "HTERR"
			.Msg = "Danh sách bên dưới là những Nhân viên chấm công bị trùng." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
			.Data = dtE
			.ShowDialog()
			.Dispose()
		End With
		Return True
	End Function
#End Region

End Class
