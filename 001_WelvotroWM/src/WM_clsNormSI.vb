' Handles norm rows for one SIMRowID, covering load, server-side calculation, temporary save,
' check, final save and delete, all through stored procedures on the shared JS_SVR object.
' ItemLoad and ItemCalc replace ItemData and rebind it to ItemBind. ItemSave sends those rows
' under SessionID. ItemChk and ListSave pass the same SessionID, which ties their server work to
' the rows ItemSave sent.
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class WM_clsNormSI
	''''''''''''''''''''''''''''''''''''''''''''''''''WARNING''''''''''''''''''''''''''''''''''''''''''''''
	'''NOT CHANGE CODE FIX THIS PROGRAM CAUSE AUTO CREATE
	'''IF CHANGE IN MUST CHANGE CLASS CREATOR
	''''''''''''''''''''''''''''''''''''''''''''''''''END WARNING'''''''''''''''''''''''''''''''''''''''''''''
#Region "Properties"
	'''<Summary>
	''' Unique Session of Class
	'''</Summary>
	Property SessionID As String
	''' <summary>
	''' Every procedure call here keys on this value, so it must be set before any method runs.
	''' </summary>
	Property SIMRowID As String
	Property DebtID As String
	Property ItemData As New DataTable
	Property ItemBind As New BindingSource
	Function ListSave() As Boolean
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormSI_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@SIMRowID", SIMRowID)
			.SqlParaAdd("@DebtID", DebtID)
			Return .ExecNonQuery
		End With
	End Function
	Function ListDel() As Boolean
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormSI_Del"
			.SqlParaClear()
			.SqlParaAdd("@SIMRowID", SIMRowID)
			Return .ExecNonQuery
		End With
	End Function
	''' <summary>
	''' Loads the stored rows, where ItemCalc gets server-computed rows; both replace ItemData and
	''' rebind ItemBind, but only ItemCalc runs JS_FixNull afterward.
	''' </summary>
	Sub ItemLoad()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormSI_Load"
			.SqlParaClear()
			.SqlParaAdd("@SIMRowID", SIMRowID)
			.SqlParaAdd("@IsTemp", 0)
			ItemData = .ReturnDataTable
			ItemBind.DataSource = ItemData
		End With
	End Sub
	Sub ItemCalc()
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormSI_Calc"
			.SqlParaClear()
			.SqlParaAdd("@SIMRowID", SIMRowID)
			ItemData = .ReturnDataTable
			ItemBind.DataSource = ItemData
		End With
		JS_FixNull(ItemData)
	End Sub
	Function ItemSave() As Boolean
		Dim i As Integer
		' Unchanged rows become Added so that every non-deleted row is sent, not just edited ones.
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
			.SqlText = "WM_spNormTmp_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			' These values come from each row's columns, not from the SIMRowID property.
			.SqlParaAdd("@SIMRowID", SqlDbType.VarChar, 15, "SIMRowID")
			.SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
			.SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
			.SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
			.SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
			.SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
			.SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
			.SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
			.SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
			.SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
			.SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
			.SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
			.SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
			.SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
			.SqlParaAdd("@iRow", SqlDbType.NVarChar, 250, "iRow")
			Return .TableSave(ItemData)
		End With
	End Function
	Function ItemChk() As Boolean
		Dim dt As New DataTable
		With JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "WM_spNormTmp_Chk"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", SIMRowID)
			.SqlParaAdd("@TransID", "SI")
			.SqlParaAdd("@SessionID", SessionID)
			dt = .ReturnDataTable
		End With
		If dt.Rows.Count > 0 Then
			With New AP_frmShowData
				.GridID = "WOIC"
				.Msg = "Một số sản phẩm không có nguyên liệu sử dụng. Anh/Chị vui lòng nhập đầy đủ."
				.Data = dt
				.ShowDialog()
				' A form shown with ShowDialog is not disposed on close, so it is disposed here.
				.Dispose()
			End With
			Return False
		Else
			Return True
		End If
	End Function

#End Region
End Class
