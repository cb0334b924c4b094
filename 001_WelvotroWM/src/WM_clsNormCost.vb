' Maintains one list of norm-cost header records and, for the current header, two detail tables of
' items and objects, all through stored procedures on the shared JS_SVR object. ListLoad fills
' ListData and binds it to ListBind, and every later call reads the header that ListBind currently
' points to. ListAdd and ListCopy append a row with an empty MRowID, and ListSave then fills that
' MRowID from the server's reply. DetailLoad fetches ItemData and ObjData by that MRowID. ItemSave
' and ObjSave send their whole tables under SessionID. Each call sets the command type and text
' and clears the parameters first, because JS_SVR is shared by every method.
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class WM_clsNormCost
	''''''''''''''''''''''''''''''''''''''''''''''''''WARNING''''''''''''''''''''''''''''''''''''''''''''''
	'''NOT CHANGE CODE FIX THIS PROGRAM CAUSE AUTO CREATE
	'''IF CHANGE IN MUST CHANGE CLASS CREATOR
	''''''''''''''''''''''''''''''''''''''''''''''''''END WARNING'''''''''''''''''''''''''''''''''''''''''''''
#Region "Properties"
	'''<Summary>
	''' Unique Session of Class
	'''</Summary>
	Property SessionID As String
	Property iSave As Byte
	Property Trans As JS_clsTrans
	Public Property ListData As New DataTable
	Public Property ListBind As New BindingSource
	Public Property ItemData As New DataTable
	Public Property ObjData As New DataTable
	''' <summary>
	''' With IsTemp False, ListData is replaced and rebound. With IsTemp True, only the first
	''' returned row is merged into the current row by MRowID, and a Nothing or empty result leaves
	''' that row untouched.
	''' </summary>
	Private Sub ListQuery(_Where As String, IsTemp As Boolean)
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCost_Find"
			.SqlParaClear()
			.SqlParaAdd("@UserID", JS_LoginID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@Where", _Where)
			If IsTemp Then
				Dim _tmp As New DataTable
				_tmp = .ReturnDataTable
				If _tmp IsNot Nothing AndAlso _tmp.Rows.Count > 0 Then JS_UpdateRow(_tmp.Rows(0), ListPosition, "MRowID")
			Else
				ListData = .ReturnDataTable
				ListBind.DataSource = ListData
			End If
		End With
	End Sub
	Sub ListLoad(_Where As String)
		ListQuery(_Where, False)
	End Sub
	Sub ListEdit()
		Dim dr As DataRow = ListPosition()
		' Single quotes in MRowID are doubled so the value stays one literal inside the filter
		' text; for example a'b becomes a''b.
		Dim _Where As String = " WHERE (Q.MRowID='" & Replace(dr("MRowID").ToString, "'", "''") & "')"
		ListQuery(_Where, True)
	End Sub
	Function ListAdd() As DataRow
		Dim dr As DataRow
		dr = ListData.NewRow
		With dr
			' The key stays empty until ListSave copies back the MRowID returned by the save
			' procedure.
			.Item("MRowID") = ""
			.Item("MatrixID") = ""
			.Item("BranchID") = JS_BranchID
			.Item("ApplyID") = "M01"
			.Item("Date1") = JS_CurrentDate
			.Item("Date2") = JS_CurrentDate
			.Item("Memo1") = ""
			.Item("Memo2") = ""
			.Item("IsBranch") = 0
			' iApp is 1 when Trans.IsApp is True and 3 otherwise.
			.Item("iApp") = IIf(Trans.IsApp, 1, 3)
			.Item("iClosed") = 0
			.Item("CreatorID") = JS_LoginID
		End With
		ListData.Rows.Add(dr)
		' Moving to the last row makes the new row current, so ListPosition and ListSave act on
		' it; ListRead then refreshes the bound controls.
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function
	''' <summary>
	''' Copies ApplyID, dates, memos and IsBranch from the current row, while ids, branch, creator,
	''' iApp and iClosed get the same fresh values as in ListAdd.
	''' </summary>
	Public Function ListCopy() As DataRow
		Dim dr0 As DataRow = ListPosition()
		Dim dr As DataRow
		dr = ListData.NewRow
		With dr
			.Item("MRowID") = ""
			.Item("MatrixID") = ""
			.Item("BranchID") = JS_BranchID
			.Item("ApplyID") = dr0("ApplyID")
			.Item("Date1") = dr0("Date1")
			.Item("Date2") = dr0("Date2")
			.Item("Memo1") = dr0("Memo1")
			.Item("Memo2") = dr0("Memo2")
			.Item("IsBranch") = dr0("IsBranch")
			.Item("iApp") = IIf(Trans.IsApp, 1, 3)
			.Item("iClosed") = 0
			.Item("CreatorID") = JS_LoginID
		End With
		ListData.Rows.Add(dr)
		ListBind.MoveLast()
		ListRead()
		Return dr
	End Function
	''' <summary>
	''' Deletes on the server by the current row's MRowID only; the row stays in ListData.
	''' </summary>
	Function ListDel() As Boolean
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCost_Del"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			Return .ExecNonQuery
		End With
	End Function
	''' <summary>
	''' Sends the current row's fields, but CreatorID comes from the login rather than from the row.
	''' Returns the first result row's IsReturn value, or False when no row comes back.
	''' </summary>
	Public Function ListSave() As Boolean
		Dim dt As New DataTable
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCost_Save"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@MatrixID", dr("MatrixID"))
			.SqlParaAdd("@BranchID", dr("BranchID"))
			.SqlParaAdd("@ApplyID", dr("ApplyID"))
			.SqlParaAdd("@Date1", dr("Date1"))
			.SqlParaAdd("@Date2", dr("Date2"))
			.SqlParaAdd("@Memo1", dr("Memo1"))
			.SqlParaAdd("@Memo2", dr("Memo2"))
			.SqlParaAdd("@IsBranch", dr("IsBranch"))
			.SqlParaAdd("@iApp", dr("iApp"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@SessionID", SessionID)
			dt = .ReturnDataTable
		End With
		If dt.Rows.Count > 0 Then
			' Writing the server key back lets DetailLoad and ListEdit find a newly added record
			' afterward.
			dr("MRowID") = dt.Rows(0)("MRowID")
			ListRead()
			Return dt.Rows(0)("IsReturn")
		Else
			Return False
		End If
	End Function
	''' <summary>
	''' When there is no current position, for example an empty list, this returns a new row that is
	''' never added to ListData. If the current row is Deleted or Detached, AcceptChanges commits
	''' the whole table, which drops deleted rows, and the lookup runs again.
	''' </summary>
	Function ListPosition() As DataRow
		If ListBind.Position < 0 Then Return ListData.NewRow
		Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
		If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
			ListData.AcceptChanges()
			dr = ListPosition()
		End If
		Return dr
	End Function
	''' <summary>
	''' EndEdit commits any pending edit first; ReadValue then pushes data-source values into the
	''' bound controls, while ListWrite does the opposite with WriteValue.
	''' </summary>
	Sub ListRead()
		ListBind.EndEdit()
		For Each cp As Binding In ListBind.CurrencyManager.Bindings
			cp.ReadValue()
		Next
	End Sub
	Sub ListWrite()
		ListBind.EndEdit()
		For Each cp As Binding In ListBind.CurrencyManager.Bindings
			cp.WriteValue()
		Next
	End Sub
	Function ListCount() As Integer
		If ListBind Is Nothing Then Return 0
		Return ListBind.Count
	End Function
	''' <summary>
	''' The report is shown only when the print procedure returns True.
	''' </summary>
	Sub ListPrint()
		If RunSP() = False Then Exit Sub
		Dim _Para As New JS_ParaFR
		_Para.ReportID = Trans.TransID
		MenuFR.ReportShow(_Para)
	End Sub
	Private Function RunSP() As Boolean
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_prtNormCost"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			Return .ExecNonQuery
		End With
	End Function
	''' <summary>
	''' Both detail tables are replaced with new objects, so anything still bound to the old tables
	''' keeps showing the old data.
	''' </summary>
	Sub DetailLoad()
		Dim dr As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCostItem_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@IsTemp", 0)
			ItemData = .ReturnDataTable
			.SqlText = "WM_spNormCostObj_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@IsTemp", 0)
			ObjData = .ReturnDataTable
		End With
	End Sub
	Function ItemSave() As Boolean
		Dim i As Integer
		' Unchanged rows are marked Added so that TableSave sends every remaining row, not just
		' edited ones. Deleted rows are skipped and stay deletions.
		For i = 0 To ItemData.Rows.Count - 1
			If ItemData.Rows(i).RowState = DataRowState.Deleted Then
				Continue For
			ElseIf ItemData.Rows(i).RowState = DataRowState.Unchanged Then
				ItemData.Rows(i).SetAdded()
			End If
			ItemData.Rows(i).EndEdit()
		Next
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCostItem_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			' The last argument names the ItemData column that feeds each parameter.
			.sqlparaadd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
			.sqlparaadd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
			.sqlparaadd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
			.sqlparaadd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
			Return .TableSave(ItemData)
		End With
	End Function
	Public Function ItemNew() As DataRow
		Dim dr As DataRow
		dr = ItemData.NewRow
		With dr
			.Item("ItemID") = ""
			.Item("ColorID") = ""
			.Item("SizeID") = ""
			.Item("UMID1") = ""
			.Item("UMID2") = ""
			.Item("CostUM1") = 0
			.Item("CostUM2") = 0
		End With
		ItemData.Rows.Add(dr)
		Return dr
	End Function
	''' <summary>
	''' The import result replaces ItemData outright, and JS_FixNull then runs on the new table.
	''' </summary>
	Sub ItemExcel()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCostItem_Imp"
			.SqlParaClear()
			.SqlParaAdd("@OutputName", JS_OutputName)
			ItemData = .ReturnDataTable
		End With
		JS_FixNull(ItemData)
	End Sub
	Function ObjSave() As Boolean
		Dim i As Integer
		' Uses the same mark-as-Added pass as ItemSave, so all non-deleted object rows are sent.
		For i = 0 To ObjData.Rows.Count - 1
			If ObjData.Rows(i).RowState = DataRowState.Deleted Then
				Continue For
			ElseIf ObjData.Rows(i).RowState = DataRowState.Unchanged Then
				ObjData.Rows(i).SetAdded()
			End If
			ObjData.Rows(i).EndEdit()
		Next
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCostObj_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.sqlparaadd("@ObjectID", SqlDbType.VarChar, 25, "ObjectID")
			Return .TableSave(ObjData)
		End With
	End Function
	Public Function ObjNew() As DataRow
		Dim dr As DataRow
		dr = ObjData.NewRow
		With dr
			.Item("ObjectID") = ""
		End With
		ObjData.Rows.Add(dr)
		Return dr
	End Function
	''' <summary>
	''' Replaces ObjData with the import result; unlike ItemExcel, no JS_FixNull pass follows.
	''' </summary>
	Sub ObjExcel()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormCostObj_Imp"
			.SqlParaClear()
			.SqlParaAdd("@OutputName", JS_OutputName)
			ObjData = .ReturnDataTable
		End With
	End Sub
#End Region
End Class
