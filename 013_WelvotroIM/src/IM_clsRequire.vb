' Keeps one requisition header list and its item lines in step with the server for a single
' transaction type. Every read and write goes through stored procedures or queries on Libs.JS_SVR,
' and the results are bound to controls through BindingSources. ListPosition picks the current
' header row, and most List and Info methods read or fill that row before calling a procedure.
' Item loaders merge server rows into ItemData. ItemSave, ItemLimit and ItemErrors then work on
' those lines under SessionID, which ListDel assigns. Trans must be set before any method that
' reads Trans.TransID. With Option Compare Text, the = and Select Case string tests here ignore
' case, but String.Equals does not.
Option Compare Text

Imports Welvotro
Imports Welvotro.Libs.JS_Data
Imports Welvotro.AP

Public Class IM_clsRequire
	''' <summary>
	''' Key passed to delete, save, temp item loads and checks. Only ListDel assigns it a new value
	''' (Libs.JS_NewID); the other methods reuse whatever value it already holds.
	''' </summary>
	Public Property SessionID As String
	''' <summary>
	''' Sent to the save procedure and to AP_DataErr. ListExists queries only when it is 2 and
	''' returns False for any other value.
	''' </summary>
	Public Property iSave As Byte
	''' <summary>
	''' Supplies the numbering settings FixedID, LenNo and IsFront to ListSave.
	''' </summary>
	Public Property Code As AP.AD_clsTransCode
	Public Property Trans As Libs.JS_clsTrans
	Public Property ListData As DataTable
	Public Property ItemData As DataTable
	Public Property ListBind As BindingSource
	Public Property ItemBind As BindingSource
	''' <summary>
	''' Creates empty tables and bindings so ListPosition, ListCount and the loaders can run before
	''' the first load. Trans is left Nothing, so the caller must assign it.
	''' </summary>
	Public Sub New()
		ItemBind = New BindingSource
		Code = New AD_clsTransCode
		ListData = New DataTable
		ItemData = New DataTable
		ListBind = New BindingSource
		ItemBind = New BindingSource
	End Sub
	''' <summary>
	''' In normal mode the result replaces ListData and rebinds ListBind. In temp mode only the
	''' first returned row is handed to JS_UpdateRow with the current header row and the key column
	''' "MRowID", and the list and its position stay as they are.
	''' </summary>
	Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequire_Find"
			.SqlParaClear()
			.SqlParaAdd("@UserID", Libs.JS_LoginID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@Where", where)
			If isTemp Then
				Dim dt As DataTable = .ReturnDataTable
				If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
					Libs.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
				End If
			Else
				ListData = .ReturnDataTable
				ListBind.DataSource = ListData
			End If
		End With
	End Sub
	Public Sub ListLoad(ByVal where As String)
		Call ListQuery(where, False)
	End Sub
	''' <summary>
	''' Refreshes just the current header from the server. Any single quote in the ID is doubled, so
	''' a value such as O'1 becomes the literal 'O''1' inside the WHERE text.
	''' </summary>
	Public Sub ListEdit()
		Dim dr As DataRow = ListPosition()
		Dim _where As String = " WHERE (R.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
		Call ListQuery(_where, True)
	End Sub
	Public Function ListGet(ByVal _ISRID As String) As DataRow
		Dim dtGet As New DataTable
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequire_Get"
			.SqlParaClear()
			.SqlParaAdd("@TransIV", "")
			.SqlParaAdd("@ISRID", _ISRID)
			.SqlParaAdd("@OrderID", "")
			dtGet = .ReturnDataTable
		End With
		If dtGet IsNot Nothing AndAlso dtGet.Rows.Count > 0 Then Return dtGet.Rows(0)
		Return Nothing
	End Function
	''' <summary>
	''' JS_FixNull runs first so columns not set below hold non-null defaults. iApp becomes 1 when
	''' Trans.IsApp is true and 3 otherwise.
	''' </summary>
	Public Function ListAdd() As DataRow
		Dim dr As DataRow = ListData.NewRow
		JS_FixNull(dr)
		With dr
			.Item("DocumentDate") = Libs.JS_CurrentDate
			.Item("BranchID") = Libs.JS_BranchID
			.Item("TransID") = Trans.TransID
			.Item("AssignTo") = Libs.JS_LoginID
			.Item("DevRequirer") = Libs.JS_LoginID
			.Item("DevDate") = Libs.JS_CurrentDate
			.Item("DevDate1") = Now()
			.Item("DevDate2") = Now()
			.Item("ContDate") = Libs.JS_CurrentDate
			.Item("DeclDate") = Libs.JS_CurrentDate
			.Item("iApp") = IIf(Trans.IsApp, 1, 3)
			.Item("CreatorID") = Libs.JS_LoginID
		End With
		' The row is appended and MoveLast makes it current, so later ListPosition calls and bound
		' controls use it. ListRead then pulls its values into the controls.
		ListData.Rows.Add(dr)
		ListBind.MoveLast()
		Call ListRead()
		Return dr
	End Function
	''' <summary>
	''' Copies every column from the current header, then resets identity, dates and status. Blank
	''' MRowID and DocumentID mean the copy carries no key of its source until ListSave writes back
	''' the server's values.
	''' </summary>
	Public Function ListCopy() As DataRow
		Dim dr As DataRow = ListPosition()
		Dim dc As DataRow = ListData.NewRow : JS_FixNull(dc)
		JS_CopyRow(dr, dc)
		With dc
			.Item("MRowID") = ""
			.Item("DocumentID") = ""
			.Item("DocumentDate") = Libs.JS_CurrentDate
			' Records the source DocumentID, so the memo reads "Copied from " followed by that ID.
			.Item("Memo2") = "Copied from " & dr("DocumentID")
			.Item("BranchID") = Libs.JS_BranchID
			.Item("TransID") = Trans.TransID
			.Item("DevDate") = Libs.JS_CurrentDate
			.Item("DevDate1") = Now()
			.Item("DevDate2") = Now()
			.Item("ContDate") = Libs.JS_CurrentDate
			.Item("DeclDate") = Libs.JS_CurrentDate
			.Item("iApp") = IIf(Trans.IsApp, 1, 3)
			.Item("iClosed") = 0
			.Item("iColor") = 0
			.Item("CreatorID") = Libs.JS_LoginID
		End With
		ListData.Rows.Add(dc)
		ListBind.MoveLast()
		Call ListRead()
		Return dc
	End Function
	''' <summary>
	''' A fresh SessionID is made on each call and sent with the current MRowID. The Boolean from
	''' ExecNonTrans is returned unchanged, and ListData is not touched here.
	''' </summary>
	Public Function ListDel() As Boolean
		SessionID = Libs.JS_NewID
		Dim dr As DataRow = ListPosition()
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequire_Del"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@LoginID", Libs.JS_LoginID)
			Return .ExecNonTrans()
		End With
	End Function
	''' <summary>
	''' Sends every header field plus the numbering settings from Code and Trans.IsAuto. CreatorID
	''' is always the current login, not the row's stored value.
	''' </summary>
	Public Function ListSave() As Boolean
		Dim dr As DataRow = ListPosition()
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequire_Save"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@DocumentID", dr("DocumentID"))
			.SqlParaAdd("@DocumentDate", dr("DocumentDate"))
			.SqlParaAdd("@Memo1", dr("Memo1"))
			.SqlParaAdd("@Memo2", dr("Memo2"))
			.SqlParaAdd("@ObjectID", dr("ObjectID"))
			.SqlParaAdd("@AssignTo", dr("AssignTo"))
			.SqlParaAdd("@BranchID", dr("BranchID"))
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@TransRQ", dr("TransRQ"))
			.SqlParaAdd("@TransIV", dr("TransIV"))
			.SqlParaAdd("@IEmodeID", dr("IEmodeID"))
			.SqlParaAdd("@DevTruckID", dr("DevTruckID"))
			.SqlParaAdd("@DevAddrID", dr("DevAddrID"))
			.SqlParaAdd("@DevShipNo", dr("DevShipNo"))
			.SqlParaAdd("@DevDate", dr("DevDate"))
			.SqlParaAdd("@DevDate1", dr("DevDate1"))
			.SqlParaAdd("@DevDate2", dr("DevDate2"))
			.SqlParaAdd("@ContDate", dr("ContDate"))
			.SqlParaAdd("@DeclDate", dr("DeclDate"))
			.SqlParaAdd("@DevAddr", dr("DevAddr"))
			.SqlParaAdd("@DevRequirer", dr("DevRequirer"))
			.SqlParaAdd("@DevShipper", dr("DevShipper"))
			.SqlParaAdd("@DevReceiver", dr("DevReceiver"))
			.SqlParaAdd("@DevChecker", dr("DevChecker"))
			.SqlParaAdd("@DevDriver", dr("DevDriver"))
			.SqlParaAdd("@DevRemark", dr("DevRemark"))
			.SqlParaAdd("@iApp", dr("iApp"))
			.SqlParaAdd("@CreatorID", Libs.JS_LoginID)
			.SqlParaAdd("@iSave", iSave)
			.SqlParaAdd("@FixedID", Code.FixedID)
			.SqlParaAdd("@LenNo", Code.LenNo)
			.SqlParaAdd("@IsFront", Code.IsFront)
			.SqlParaAdd("@IsAutoID", Trans.IsAuto)
			.SqlParaAdd("@SessionID", SessionID)

			dt = .ReturnDataTable
		End With
		' The server's MRowID and DocumentID replace the row's values, so a new or copied row gets
		' its generated number. IsReturn from the first result row becomes the return value, and
		' no rows gives False.
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
			dr("MRowID") = dt.Rows(0)("MRowID")
			dr("DocumentID") = dt.Rows(0)("DocumentID")
			Call ListRead()
			Return dt.Rows(0)("IsReturn")
		End If
		Return False
	End Function

	''' <summary>
	''' Fills the current header from a sales order; nothing changes when the order is not found.
	''' Memo1 is filled only when it equals "", so text the user typed is kept, but Memo2 is always
	''' overwritten.
	''' </summary>
	Public Sub InfoSO_Get(ByVal _SOID As String)
		Dim dr As DataRow = Nothing
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "SM_spOrder_Get"
			.SqlParaClear()
			.SqlParaAdd("@SOID", _SOID)
			dt = .ReturnDataTable
		End With
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then dr = dt.Rows(0)
		If dr Is Nothing Then Exit Sub
		With ListPosition()
			.Item("BranchID") = dr("BranchID")
			.Item("ObjectID") = dr("ObjectID")
			If .Item("Memo1").Equals("") Then .Item("Memo1") = dr("Memo1")
			.Item("Memo2") = dr("Memo2")
			.Item("DevAddrID") = dr("DevAddrID")
			.Item("DevAddr") = dr("DevAddr")
			.Item("DevReceiver") = dr("DevReceiver")
			.Item("DevRemark") = dr("DevRemark")
		End With
		Call ListRead()
	End Sub

	''' <summary>
	''' Like InfoSO_Get, but takes shipper and receiver, and both memos are filled only when empty.
	''' </summary>
	Public Sub InfoPO_Get(ByVal _POID As String)
		Dim dr As DataRow = Nothing
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "PM_spOrder_Get"
			.SqlParaClear()
			.SqlParaAdd("@POID", _POID)
			dt = .ReturnDataTable
		End With
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then dr = dt.Rows(0)
		If dr Is Nothing Then Exit Sub
		With ListPosition()
			.Item("BranchID") = dr("BranchID")
			.Item("ObjectID") = dr("ObjectID")
			.Item("DevShipper") = dr("DevShipper")
			.Item("DevReceiver") = dr("DevReceiver")
			If .Item("Memo1").Equals("") Then .Item("Memo1") = dr("Memo1")
			If .Item("Memo2").Equals("") Then .Item("Memo2") = dr("Memo2")
		End With
		Call ListRead()
	End Sub
	Public Sub InfoMO_Get(ByVal _MOID As String)
		Dim dr As DataRow = Nothing
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "MM_spOrder_Get"
			.SqlParaClear()
			.SqlParaAdd("@MOID", _MOID)
			dt = .ReturnDataTable
		End With
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then dr = dt.Rows(0)
		If dr Is Nothing Then Exit Sub
		With ListPosition()
			.Item("BranchID") = dr("BranchID")
			.Item("ObjectID") = dr("ObjectID")
			.Item("DevShipper") = dr("DevShipper")
			.Item("DevReceiver") = dr("DevReceiver")
			If .Item("Memo1").Equals("") Then .Item("Memo1") = dr("Memo1")
			If .Item("Memo2").Equals("") Then .Item("Memo2") = dr("Memo2")
		End With
		Call ListRead()
	End Sub
	''' <summary>
	''' Reads the order table directly with a parameter. DepartID maps to ObjectID and StaffID to
	''' DevRequirer.
	''' </summary>
	Public Sub InfoEO_Get(ByVal _EOID As String)
		Dim dr As DataRow = Nothing
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT * FROM EM_tblOrder WHERE (OrderID=@OrderID)"
			.SqlParaClear()
			.SqlParaAdd("@OrderID", _EOID)
			dt = .ReturnDataTable
		End With
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then dr = dt.Rows(0)
		If dr Is Nothing Then Exit Sub
		With ListPosition()
			.Item("BranchID") = dr("BranchID")
			.Item("ObjectID") = dr("DepartID")
			.Item("DevRequirer") = dr("StaffID")
			' The colon joins both assignments under the single-line If, so Memo2 is set only when
			' Memo1 was empty.
			If .Item("Memo1").Equals("") Then .Item("Memo1") = dr("Memo1") : .Item("Memo2") = dr("Memo2")
		End With
		Call ListRead()
	End Sub


	''' <summary>
	''' Stores the new delivery address on the server. On success ListEdit reloads the current row
	''' so DevAddr and related columns show the server's values; on failure the row is left as is.
	''' </summary>
	Public Function ListAddr(ByVal devAddrID As String) As Boolean
		Dim dr As DataRow = ListPosition()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequire_Set"
			.SqlParaClear()
			.SqlParaAdd("@MRowID", dr("MRowID"))
			.SqlParaAdd("@DevAddrID", devAddrID)
			If .ExecNonTrans() Then
				Call ListEdit()
				Return True
			Else
				Return False
			End If
		End With
	End Function
	''' <summary>
	''' Checks whether the current DocumentID is already stored. This matters only when iSave is 2;
	''' otherwise it returns False without a query.
	''' </summary>
	Public Function ListExists() As Boolean
		If iSave <> 2 Then Return False
		Dim dr As DataRow = ListPosition()
		Dim dt As New DataTable
		With Libs.JS_SVR()
			.SqlCmdType = CommandType.Text
			.SqlText = "SELECT DocumentID FROM IM_tblRequire WHERE (DocumentID=@DocumentID)"
			.SqlParaClear()
			.SqlParaAdd("@DocumentID", dr("DocumentID"))
			dt = .ReturnDataTable
		End With
		If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
		Return False
	End Function
	''' <summary>
	''' With an empty or unpositioned list it returns a new detached row with nulls fixed, so values
	''' written to it do not reach ListData. If the current row is deleted, AcceptChanges removes it
	''' from the table, the binding moves, and the call repeats on the new current row.
	''' </summary>
	Public Function ListPosition() As DataRow
		Dim dr As DataRow
		If ListBind.Position < 0 Then
			dr = ListData.NewRow()
			Libs.JS_FixNull(dr)
		Else
			dr = CType(ListBind.Current, DataRowView).Row
			If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
				ListData.AcceptChanges()
				dr = ListPosition()
			End If
		End If
		Return dr
	End Function
	''' <summary>
	''' EndEdit commits any pending edit to the row, then ReadValue copies source values into every
	''' bound control.
	''' </summary>
	Public Sub ListRead()
		ListBind.EndEdit()
		For Each ctr As Binding In ListBind.CurrencyManager.Bindings
			ctr.ReadValue()
		Next
	End Sub
	''' <summary>
	''' The opposite of ListRead: WriteValue pushes control values into the current row.
	''' </summary>
	Public Sub ListWrite()
		ListBind.EndEdit()
		For Each ctr As Binding In ListBind.CurrencyManager.Bindings
			ctr.WriteValue()
		Next
	End Sub
	''' <summary>
	''' Counts the rows exposed through ListBind, so a filter on the binding lowers the count.
	''' </summary>
	Public Function ListCount() As Integer
		Return ListBind.Count
	End Function
	''' <summary>
	''' Only "IS" and "IR" open a voucher dialog; Option Compare Text also matches lower case. For
	''' any other TransID nothing is shown. Each dialog is modal and is disposed once it closes.
	''' </summary>
	Public Sub ListPrint(ByVal allow As Libs.JS_MenuAllow)
		Dim dr As DataRow = ListPosition()
		Select Case Trans.TransID
			Case "IS"
				With New IM_prtVoucherIS
					.MenuAllow = allow
					.MenuAllow.ParaFR.MenuID = Trans.TransID
					.MenuAllow.ParaFR.MRowID = dr("MRowID")
					.MenuAllow.ParaFR.EntryID = dr("DocumentID")
					.MenuAllow.ParaFR.SessionID = SessionID
					.TransIV = dr("TransIV")
					.ShowDialog()
					.Dispose()
				End With
			Case "IR"
				With New IM_prtVoucherIR
					.MenuAllow = allow
					.MenuAllow.ParaFR.MenuID = Trans.TransID
					.MenuAllow.ParaFR.MRowID = dr("MRowID")
					.MenuAllow.ParaFR.EntryID = dr("DocumentID")
					.MenuAllow.ParaFR.SessionID = SessionID
					.TransIV = dr("TransIV")
					.ShowDialog()
					.Dispose()
				End With
		End Select
	End Sub

	''' <summary>
	''' Temp mode loads lines staged under SessionID, and normal mode loads lines of the current
	''' header's MRowID. IIf evaluates both arguments, so ListPosition runs in either case. ItemData
	''' is replaced, not merged.
	''' </summary>
	Public Sub ItemLoad(ByVal isTemp As Boolean)
		Dim mrowID As String = IIf(isTemp, SessionID, ListPosition()("MRowID"))
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_Load"
			.SqlParaClear()
			.SqlParaAdd("@UserID", Libs.JS_LoginID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@MRowID", mrowID)
			.SqlParaAdd("@IsTemp", isTemp)
			ItemData = .ReturnDataTable
			ItemBind.DataSource = ItemData
		End With
	End Sub
	''' <summary>
	''' Rows left Unchanged are marked Added, so TableSave receives every live line and not just
	''' edited ones. iRow comes from the row's index among all rows, deleted ones included. With
	''' rows A, deleted B and C, A gets 1 and C gets 3.
	''' </summary>
	Public Function ItemSave() As Boolean
		For Each dr As DataRow In ItemData.Rows
			If dr.RowState = DataRowState.Deleted Then Continue For
			If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
			dr("iRow") = ItemData.Rows.IndexOf(dr) + 1
			dr.EndEdit()
		Next
		' Except @SessionID, each parameter is tied to the ItemData column of the same name, so
		' TableSave fills it per row from that column.
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireTmp_Save"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
			.SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
			.SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 20, "SOMRowID")
			.SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 20, "MPMRowID")
			.SqlParaAdd("@POMRowID", SqlDbType.VarChar, 20, "POMRowID")
			.SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 20, "MOMRowID")
			.SqlParaAdd("@EOMRowID", SqlDbType.VarChar, 20, "EOMRowID")
			.SqlParaAdd("@IRSDRowID", SqlDbType.VarChar, 20, "IRSDRowID")
			.SqlParaAdd("@SODRowID", SqlDbType.VarChar, 20, "SODRowID")
			.SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
			.SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
			.SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
			.SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
			.SqlParaAdd("@LotID", SqlDbType.VarChar, 20, "LotID")
			.SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
			.SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
			.SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")
			.SqlParaAdd("@StoreID", SqlDbType.VarChar, 10, "StoreID")
			.SqlParaAdd("@LocalID", SqlDbType.VarChar, 20, "LocalID")
			.SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
			.SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
			.SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
			.SqlParaAdd("@ViewF3ID", SqlDbType.VarChar, 20, "ViewF3ID")
			.SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
			Return .TableSave(ItemData)
		End With
	End Function
	''' <summary>
	''' iRow counts every row, deleted ones included, so the new line gets the next number after
	''' them. Factor1 and Factor3 start at 1.
	''' </summary>
	Public Function ItemNew() As DataRow
		Dim dr As DataRow
		dr = ItemData.NewRow
		JS_FixNull(dr)
		With dr
			.Item("iRow") = ItemData.Rows.Count + 1
			.Item("Factor1") = 1
			.Item("Factor3") = 1
		End With
		ItemData.Rows.Add(dr)
		Return dr
	End Function

	''' <summary>
	''' AcceptChanges first makes existing lines Unchanged. Merge then adds the procedure's rows,
	''' keeps local edits (preserveChanges True) and ignores columns ItemData lacks. With a primary
	''' key on ItemData, rows with matching keys merge instead of being appended.
	''' </summary>
	Public Sub ItemExcel()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_Imp"
			.SqlParaClear()
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@OutputName", Libs.JS_OutputName)
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub

	Public Sub ItemIhr(ByVal _DataID As String)
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_IHR"
			.SqlParaClear()
			.SqlParaAdd("@DataID", _DataID)
			.SqlParaAdd("@EntryID", SessionID)
			.SqlParaAdd("@TransID2", Trans.TransID)
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub

	''' <summary>
	''' String.Equals is case-sensitive, so only exactly "IS" picks the SSI procedure and every
	''' other TransID, "is" included, picks RST.
	''' </summary>
	Public Sub ItemSO_Get()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlParaClear()
			If Trans.TransID.Equals("IS") Then
				.SqlText = "IM_spRequireItem_SSI"
			Else
				.SqlText = "IM_spRequireItem_RST"
			End If
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@IsLoad", 1)
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub
	''' <summary>
	''' Only exactly "IR" picks the RPI procedure; any other TransID picks SPT.
	''' </summary>
	Public Sub ItemPO_Get()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlParaClear()
			If Trans.TransID.Equals("IR") Then
				.SqlText = "IM_spRequireItem_RPI"
			Else
				.SqlText = "IM_spRequireItem_SPT"
			End If
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@IsLoad", 1)
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub
	Public Sub ItemMO_Get1()
		Dim dr As DataRow = ListPosition()
		Select Case dr("TransIV")
			Case "ME", "OE"
				With Libs.JS_SVR
					.SqlCmdType = CommandType.StoredProcedure
					.SqlText = "IM_spRequireItem_SME"
					.SqlParaClear()
					.SqlParaAdd("@SessionID", SessionID)
					.SqlParaAdd("@TransID", Trans.TransID)
					.SqlParaAdd("@TransRQ", dr("TransRQ"))
					.SqlParaAdd("@IsLoad", 1)
				End With
			Case "MI", "OI"
				With Libs.JS_SVR
					.SqlCmdType = CommandType.StoredProcedure
					.SqlText = "IM_spRequireItem_RMI"
					.SqlParaClear()
					.SqlParaAdd("@SessionID", SessionID)
					.SqlParaAdd("@TransID", Trans.TransID)
					.SqlParaAdd("@TransRQ", dr("TransRQ"))
					.SqlParaAdd("@IsLoad", 1)
				End With
			Case "MF", "OF"
				With Libs.JS_SVR
					.SqlCmdType = CommandType.StoredProcedure
					.SqlText = "IM_spRequireItem_RMF"
					.SqlParaClear()
					.SqlParaAdd("@SessionID", SessionID)
					.SqlParaAdd("@TransID", Trans.TransID)
					.SqlParaAdd("@TransRQ", dr("TransRQ"))
					.SqlParaAdd("@IsLoad", 1)
				End With
			Case "OT"
				With Libs.JS_SVR
					.SqlCmdType = CommandType.StoredProcedure
					.SqlText = "IM_spRequireItem_SOT"
					.SqlParaClear()
					.SqlParaAdd("@SessionID", SessionID)
					.SqlParaAdd("@TransID", Trans.TransID)
					.SqlParaAdd("@IsLoad", 1)
				End With
			Case Else
				Exit Sub
		End Select

		' Runs whatever command the matching branch set up on Libs.JS_SVR, then merges the result
		' as in ItemExcel.
		With Libs.JS_SVR
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub
	Public Sub ItemCM_Get()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_CMO"
			.SqlParaClear()
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@SessionID", SessionID)

			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub

	Public Sub ItemEO_Get()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_SEO"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@TransID", Trans.TransID)
			.SqlParaAdd("@IsLoad", 1)
			Dim dt As DataTable = .ReturnDataTable
			ItemData.AcceptChanges()
			ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
			ItemBind.DataSource = ItemData
		End With
	End Sub
    Public Sub ItemOSS_Get()
        With Libs.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spRequireItem_OSS"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt As DataTable = .ReturnDataTable
            ItemData.AcceptChanges()
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Returns True when the procedure reports out-of-limit lines for this session and header. The
    ''' lines are first shown in a modal grid with a message saying some requested quantities are
    ''' too few or too many and asking the user to check again.
    ''' </summary>
    Public Function ItemLimit() As Boolean
		Dim dr As DataRow = ListPosition()
		With Libs.JS_SVR
			.SqlCmdType = CommandType.StoredProcedure
			.SqlText = "IM_spRequireItem_Limit"
			.SqlParaClear()
			.SqlParaAdd("@SessionID", SessionID)
			.SqlParaAdd("@MRowID", dr("MRowID"))
			Dim _data As DataTable = .ReturnDataTable
			If _data IsNot Nothing AndAlso _data.Rows.Count > 0 Then
				With New AP_frmShowData
					.GridID = "RSLMT"
					.Msg = "Một số mặt hàng Yêu cầu nhập/xuất ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
					.Data = _data
					.ShowDialog()
					.Dispose()
				End With
				Return True
			End If
			Return False
		End With
    End Function

    ''' <summary>
    ''' Each error row from AP_DataErr is matched to a line by RowID; unmatched errors are skipped.
    ''' The matched cell gets the error text and the row a summary error. Errors are not cleared
    ''' first, so errors left on rows by earlier calls also make the result True.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dterr As DataTable = AP.Func.AP_DataErr(SessionID, Trans.TransID, dr("BranchID"), dr("DevDate2"), "", iSave)
        If dterr.Rows.Count <= 0 Then Return False
        Dim n As Integer = -1
        For Each r As DataRow In dterr.Rows
            n = Libs.JS_Data.JS_FindInTable(ItemData, "RowID", r("RowID"))
            If n < 0 Then Continue For
            With ItemData.Rows(n)
                .SetColumnError(r("ColID"), r("ErrorText"))
                If .HasErrors Then ItemData.Rows(n).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End With
        Next
        If ItemData.HasErrors Then Return True
        Return False
    End Function
End Class
