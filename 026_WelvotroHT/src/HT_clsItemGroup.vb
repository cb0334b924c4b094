' Loads, edits, saves and prints item-group header records, plus the item, employee and shift
' detail tables of one header, by calling stored procedures through JS_SVR. The header list lives
' in ListData behind ListBind, and most header methods act on the row that ListPosition resolves
' from the binding's current position. The detail methods key on the MRowID property rather than
' the current row, so callers must set MRowID before loading. Each detail save resends its whole
' table under SessionID.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports Welvotro.FR
Public Class HT_clsItemGroup
	Public Property SessionID As String
	Public Property MenuID As String
	Public Property MRowID As String
	Public Property iSave As Byte
	Public Property ListData As New DataTable
	Public Property ListBind As New BindingSource
	Public Property ItemData As New DataTable
	Public Property EmpData As New DataTable
	Public Property ShiftData As New DataTable

#Region "Head Process"
	''' <summary>
	''' With IsTemp True, only the current row is refreshed in place from the first returned row,
	''' matched on MRowID. Otherwise ListData is replaced and rebound, which resets the binding
	''' position.
	''' </summary>
	Private Sub ListQuery(where As String, IsTemp As Boolean)
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroup_Find"
			.SqlParaClear()
			.SqlParaAdd("@UserID", JS_LoginID)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@Where", where)
			If IsTemp = True Then
				Dim dtTemp As DataTable = .ReturnDataTable
				If IsNothing(dtTemp) = False AndAlso dtTemp.Rows.Count > 0 Then
					JS_Data.JS_UpdateRow(dtTemp.Rows(0), ListPosition(), "MRowID")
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
		Dim rowMaster As DataRow = ListPosition()
		' Single quotes are doubled so the key stays inside the SQL literal; for example an MRowID
		' of A'1 becomes 'A''1'.
		Dim where As String = " WHERE (H.MRowID='" & rowMaster.Item("MRowID").ToString().Replace("'", "''") & "')"
		ListQuery(where, True)
	End Sub
	Public Function ListAdd() As DataRow
		Dim rowNew As DataRow = ListData.NewRow
		JS_Data.JS_FixNull(rowNew)
		' New headers start with iApp = 3 and the form's MenuID.
		rowNew("iApp") = 3
		rowNew("MenuID") = MenuID
		ListData.Rows.Add(rowNew)
		' MoveLast makes the new row current, so ListPosition and the bound controls then refer to
		' it.
		ListBind.MoveLast()
		ListRead()
		Return rowNew
	End Function
	Public Function ListCopy() As DataRow
		Dim rowMaster As DataRow = ListPosition()
		Dim rowNew As DataRow = ListData.NewRow
		' The copy takes its values from the current row, not from the MRowID property.
		JS_Data.JS_CopyRow(rowMaster, rowNew)
		ListData.Rows.Add(rowNew)
		ListBind.MoveLast()
		ListRead()
		Return rowNew
	End Function
	Function ListDel() As Boolean
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroup_Del"
			.SqlParaClear()
			' The key comes from the MRowID property, not from the current row, so the caller must
			' set it first.
			.SqlParaAdd("@MRowID", MRowID)
			.SqlParaAdd("@MenuID", MenuID)
			Return .ExecNonTrans()
		End With
	End Function
	''' <summary>
	''' Sends the current row's fields plus iSave, the login and SessionID. The procedure returns
	''' one row whose MRowID is written back to the row, so a new header receives its server key.
	''' Returns False when nothing comes back; otherwise returns IsReturn.
	''' </summary>
	Public Function ListSave() As Boolean
		Dim rowSave As DataRow = ListPosition()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroup_Save"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", rowSave.Item("MRowID"))
			.SqlParaAdd("@BranchID", rowSave.Item("BranchID"))
			.SqlParaAdd("@DepartID", rowSave.Item("DepartID"))
			.SqlParaAdd("@WorkDate", rowSave.Item("WorkDate"))
			.SqlParaAdd("@Memo1", rowSave.Item("Memo1"))
			.SqlParaAdd("@Memo2", rowSave.Item("Memo2"))
			.SqlParaAdd("@IsShift", rowSave.Item("IsShift"))
			.SqlParaAdd("@iApp", rowSave.Item("iApp"))
			.SqlParaAdd("@CreatorID", JS_LoginID)
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@MenuID", MenuID)
			.SqlParaAdd("@SessionID", SessionID)

			Dim dtTemp As DataTable = .ReturnDataTable
			If IsNothing(dtTemp) = False AndAlso dtTemp.Rows.Count > 0 Then
				rowSave.Item("MRowID") = dtTemp.Rows(0).Item("MRowID")
				ListRead()
				Return CBool(dtTemp.Rows(0).Item("IsReturn"))
			Else
				Return False
			End If
		End With
	End Function
	''' <summary>
	''' Resolves the row under the binding cursor. With no position it returns a blank row that is
	''' never added to ListData.
	''' </summary>
	Function ListPosition() As DataRow
		Dim rowMaster As DataRow
		If ListBind.Position < 0 Then
			rowMaster = ListData.NewRow
			JS_Data.JS_FixNull(rowMaster)
			Return rowMaster
		End If
		rowMaster = CType(ListBind.Current, DataRowView).Row
		' A deleted or detached current row is cleared by AcceptChanges, which commits deletions
		' and moves the cursor. The method then retries on the new current row.
		If rowMaster.RowState = DataRowState.Deleted OrElse rowMaster.RowState = DataRowState.Detached Then
			ListData.AcceptChanges()
			Return ListPosition()
		End If
		Return rowMaster
	End Function
	''' <summary>
	''' ReadValue pushes the data-source values into the bound controls; ListWrite does the reverse
	''' with WriteValue.
	''' </summary>
	Sub ListRead()
		ListBind.EndEdit()
		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.ReadValue()
		Next
	End Sub
	Sub ListWrite()
		ListBind.EndEdit()
		For Each bind As Binding In ListBind.CurrencyManager.Bindings
			bind.WriteValue()
		Next
	End Sub
	Function ListCount() As Integer
		If IsNothing(ListBind) = True Then
			Return 0
		End If
		Return ListBind.Count
	End Function
	''' <summary>
	''' The server-side preparation must succeed before the report for this MenuID is shown; on
	''' failure nothing is displayed.
	''' </summary>
	Public Sub ListPrint()
		If RunSP() = False Then
			Return
		End If
		Dim paraFr As New JS_ParaFR With {
			.ReportID = MenuID
			}
		FR_MenuFR.ReportShow(paraFr)
	End Sub
	Private Function RunSP() As Boolean
		'Thực hiện xử lý dữ liệu ở Server Sql trước khi in ấn
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_prtItemGroup"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@OutputName", JS_OutputName)
			Return .ExecNonTrans()
		End With
	End Function
#End Region

#Region "Item Process"
	Public Sub ItemLoad()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupItem_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", MRowID)
			.SqlParaAdd("@IsTemp", 0)
			ItemData = .ReturnDataTable
		End With
	End Sub
	Public Function ItemSave() As Boolean
		' AcceptChanges first drops removed rows and marks the remaining rows Unchanged. The loop
		' then marks each row Added, so TableSave sends every row as a new record, for example
		' three rows become three inserts.
		ItemData.AcceptChanges()
		For Each itemXX In ItemData.Rows
			With itemXX
				If .RowState = DataRowState.Deleted Then
					Continue For
				End If
				If .RowState = DataRowState.Unchanged Then
					.SetAdded()
				End If
				.EndEdit()
			End With
		Next
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupItem_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			' Each parameter is bound to the ItemData column of the same name, so TableSave fills
			' it from each row.
			.SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
			.SqlParaAdd("@SeriesID", SqlDbType.VarChar, 25, "SeriesID")
			.SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
			.SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
			.SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
			.SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
			.SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
			Return .TableSave(ItemData)
		End With
	End Function
	Function ItemNew() As DataRow
		Dim rowNew As DataRow = ItemData.NewRow
		JS_Data.JS_FixNull(rowNew)
		ItemData.Rows.Add(rowNew)
		Return rowNew
	End Function
	''' <summary>
	''' Removes the rows with neither SeriesID nor ItemID: a row holds one or the other.
	''' </summary>
	Sub ItemDelEmpty()
		' The loop runs backwards because Remove shifts the indexes of later rows.
		For i As Integer = ItemData.Rows.Count - 1 To 0 Step -1
			Dim oRow = ItemData.Rows(i)
			If oRow.RowState = DataRowState.Deleted Then Continue For
			' Remove detaches the row outright rather than marking it deleted, so ItemSave never
			' sends it.
			If JS_Funs.JS_IsNull(oRow("SeriesID"), "").Equals("") AndAlso JS_Funs.JS_IsNull(oRow("ItemID"), "").Equals("") Then ItemData.Rows.Remove(oRow)
		Next
	End Sub
	''' <summary>
	''' Replaces ItemData with the rows the import procedure returns for JS_OutputName, discarding
	''' any unsaved edits.
	''' </summary>
	Public Sub ItemExcel()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupItem_Imp"
			.SqlParaClear()
			.SqlParaAdd("@OutputName", JS_OutputName)
			ItemData = .ReturnDataTable
		End With
		JS_Data.JS_FixNull(ItemData)
	End Sub
#End Region

#Region "Employee Process"
	Public Sub EmpLoad()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupEmp_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", MRowID)
			.SqlParaAdd("@IsTemp", 0)
			EmpData = .ReturnDataTable
		End With
	End Sub
	Public Function EmpSave() As Boolean
		' Uses the same full-resend pattern as ItemSave: every surviving row is marked Added
		' before TableSave.
		EmpData.AcceptChanges()
		For Each itemXX In EmpData.Rows
			With itemXX
				If .RowState = DataRowState.Deleted Then
					Continue For
				End If
				If .RowState = DataRowState.Unchanged Then
					.SetAdded()
				End If
				.EndEdit()
			End With
		Next
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupEmp_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
			.SqlParaAdd("@IsNone", SqlDbType.Bit, 2, "IsNone")
			.SqlParaAdd("@WorkHour", SqlDbType.Decimal, 18, "WorkHour")
			.SqlParaAdd("@SkillRate", SqlDbType.Decimal, 18, "SkillRate")
			.SqlParaAdd("@AbcRate", SqlDbType.Decimal, 18, "AbcRate")
			.SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
			Return .TableSave(EmpData)
		End With
	End Function
	Function EmpNew() As DataRow
		Dim rowNew As DataRow = EmpData.NewRow
		JS_Data.JS_FixNull(rowNew)
		EmpData.Rows.Add(rowNew)
		Return rowNew
	End Function
	''' <summary>
	''' As in ItemExcel, EmpData is replaced wholesale by the import result.
	''' </summary>
	Public Sub Emp_Excel()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupEmp_Imp"
			.SqlParaClear()
			.SqlParaAdd("@OutputName", JS_OutputName)
			EmpData = .ReturnDataTable
		End With
		JS_Data.JS_FixNull(EmpData)
	End Sub
#End Region

#Region "Shift Process"
	Public Sub ShiftLoad()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupShift_Load"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", MRowID)
			.SqlParaAdd("@IsTemp", 0)
			ShiftData = .ReturnDataTable
		End With
	End Sub
	Public Function ShiftSave() As Boolean
		' The shift set is resent in full the same way, and only ShiftID is passed per row.
		ShiftData.AcceptChanges()
		For Each rowMaster In ShiftData.Rows
			With rowMaster
				If .RowState = DataRowState.Deleted Then
					Continue For
				End If
				If .RowState = DataRowState.Unchanged Then
					.SetAdded()
				End If
				.EndEdit()
			End With
		Next
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "HT_spItemGroupShift_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@ShiftID", SqlDbType.VarChar, 20, "ShiftID")
			Return .TableSave(ShiftData)
		End With
	End Function
	Function ShiftNew() As DataRow
		Dim rowNew As DataRow = ShiftData.NewRow
		JS_Data.JS_FixNull(rowNew)
		ShiftData.Rows.Add(rowNew)
		Return rowNew
	End Function
#End Region

End Class
