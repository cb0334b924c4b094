' Loads the item ABC list through CL_spItemAbc_Find, filtered by Where, into Combo or ComboX;
' ComboX wins when both are set. The first DataLoad also wires the control's refresh, add, find
' and menu events back into this class, so later reloads come through the same method. ShowAdd
' checks the user's menu permission, opens the entry form, reloads if a row was added and selects
' the returned entry. ShowFind opens a single-select list and selects the picked entry. MenuID is
' set only in DataLoad, which is also what hooks the events leading to ShowAdd and ShowFind.
Option Compare Text
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CL_cmbItemAbc
#Region "----------------- Properties ----------------"
	Property Combo As JS_Combo
	Property ComboX As JS_ComboX
	Property Where As String
	Private Property MenuID As String
	Private Property IsCreated As Boolean = False
#End Region

#Region "----------------- Contructor -----------------"
	''' <summary>
	''' Loads nothing; the caller assigns a control and Where, then calls DataLoad.
	''' </summary>
	Public Sub New()
	End Sub
#End Region

#Region "----------------- DataLoad -----------------"
	Public Overridable Sub DataLoad()
		Dim dtb As DataTable = New DataTable
		With JS_SVR
			.SqlParaClear()
			.SqlCmdType = CommandType.StoredProcedure

			.SqlText = "CL_spItemAbc_Find"
			' Where carries the whole clause, keyword included; ShowFind strips that keyword
			' again.
			.SqlParaAdd("@Where", JS_IsNull(Where, ""))

			dtb = .ReturnDataTable
		End With
		
		If ComboX Is Nothing Then
			With Combo
				.ComboID = "AbcID"
				.MenuID = "CLIA"
				.DataSource = dtb
				MenuID = .MenuID
			End With

			' The flag belongs to the instance, not the control: handlers are added once, and a
			' control assigned after the first load is not hooked.
			If IsCreated = False Then
				IsCreated = True
				AddHandler Combo.DataRefresh, AddressOf DataLoad
				AddHandler Combo.DataAdd, AddressOf ShowAdd
				AddHandler Combo.DataFind, AddressOf ShowFind
				AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
			End If
		
		Else
			With ComboX
				.ComboID = "AbcID"
				.MenuID = "CLIA"
				.DataSource = dtb
				MenuID = .MenuID
			End With

			If IsCreated = False Then
				IsCreated = True
				AddHandler ComboX.DataRefresh, AddressOf DataLoad
				AddHandler ComboX.DataAdd, AddressOf ShowAdd
				AddHandler ComboX.DataFind, AddressOf ShowFind
				AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
			End If
		End If
	End Sub
#End Region

#Region "----------------- Event 'MenuItemClick' -----------------"
	Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
		' Option Compare Text makes these name checks case-insensitive; other item names are
		' ignored.
		Select Case sender.Name
			Case "mnuData" : DataLoad()
			Case "mnuAdd" : ShowAdd()
			Case "mnuFind" : ShowFind()
		End Select
	End Sub
#End Region

#Region "----------------- Event 'AddNew' -----------------"
	Private Sub ShowAdd()
		Dim MenuAllow As JS_MenuAllow = New JS_MenuAllow
		With MenuAllow
			.MenuID = Me.MenuID
			.UserID = JS_LoginID
			.BranchID = "%"
			.AllowLoad()
			' Permission uses this combo's MenuID and the logged-in user; when IsRun is False the
			' form never opens.
			If .IsRun = False Then
				Exit Sub
			End If
		End With
		
		Dim frm As CL_frmItemAbc = New CL_frmItemAbc
		With frm
			.MenuAllow = MenuAllow
			If .ShowDialog() = DialogResult.OK Then
				' The reload comes before selection so the new entry is already in the data source
				' when its EntryID is written to Text or EditValue.
				If .IsHasNew = True Then DataLoad()
				If ComboX Is Nothing Then
					Me.Combo.Text = .MenuAllow.EntryID
				Else
					Me.ComboX.EditValue = .MenuAllow.EntryID
				End If
			End If
		End With
	End Sub
#End Region

#Region "----------------- Event 'ShowFind' -----------------"
	''' <summary>
	''' The picker uses the same MenuID for list, filter and menu, and allows a single pick.
	''' </summary>
	Private Sub ShowFind()
		Dim frm As New AP_frmPrintListed
		With frm
            .Listed.IsMultiSelect = False
			.Listed.ListID = Me.MenuID
			.Listed.FilterID = Me.MenuID
			.Listed.MenuID = Me.MenuID
            ' Every "WHERE" is removed, e.g. " WHERE (IsLocked=0)" becomes "  (IsLocked=0)".
            .Listed.Except = Replace(Where, "WHERE", "")
			If .ShowDialog() = DialogResult.OK Then
				If ComboX Is Nothing Then
					Me.Combo.Text = .EntryID
				Else
					Me.ComboX.EditValue = .EntryID
				End If
			End If
		End With
	End Sub
#End Region
End Class
