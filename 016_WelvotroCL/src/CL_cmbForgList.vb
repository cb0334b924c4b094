' Binds the forg list to whichever of two combo controls is set, reading rows through
' CL_spForgList_Find. The constructor fills the shared JS_dtOrgl once. DataLoad queries with Where
' and hands the table to DataSet, which configures the control and, on its first run, hooks the
' control's refresh and menu events back to DataLoad.
Option Compare Text
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class CL_cmbForgList
#Region "----------------- Properties ----------------"
	Property Combo As JS_Combo
	Property ComboX As JS_ComboX
	Property Where As String
	Private Property MenuID As String
	Private Property IsCreated As Boolean = False
#End Region

#Region "----------------- Contructor -----------------"
	''' <summary>Fills the shared JS_dtOrgl that callers read right after New.</summary>
	Public Sub New()
		' Only an instance that finds JS_dtOrgl empty runs this query, and its filter is fixed to
		' unlocked rows whatever Where holds.
		If JS_dtOrgl Is Nothing Then
			With JS_SVR
				.SqlParaClear()
				.SqlCmdType = CommandType.StoredProcedure
				.SqlText = "CL_spForgList_Find"
				.SqlParaAdd("@Where", " WHERE (IsLocked=0)")
				JS_dtOrgl = .ReturnDataTable
			End With
		End If
	End Sub
#End Region

#Region "----------------- DataLoad -----------------"
	Public Overridable Sub DataLoad()
		Dim dtb As DataTable = New DataTable
		With JS_SVR
			.SqlParaClear()
			.SqlCmdType = CommandType.StoredProcedure

			.SqlText = "CL_spForgList_Find"
			' Where goes in as the whole clause with its keyword, in the form the constructor
			' uses, e.g. " WHERE (IsLocked=0)".
			.SqlParaAdd("@Where", JS_IsNull(Where, ""))

			dtb = .ReturnDataTable
		End With
		DataSet(dtb)
	End Sub

	''' <summary>Binds a table the caller already holds (e.g. a filtered copy of the shared list); refresh reloads through the procedure.</summary>
	Public Sub DataSet(dtb As DataTable)
		
		' When ComboX is set, Combo is not touched; one of the two must be assigned first.
		If ComboX Is Nothing Then
			With Combo
				.ComboID = "ForgID"
				.MenuID = "CLF"
				.DataSource = dtb
				MenuID = .MenuID
			End With

			' Each refresh comes back through here, so without IsCreated the handlers would be
			' added again and every event would run DataLoad more than once.
			If IsCreated = False Then
				IsCreated = True
				AddHandler Combo.DataRefresh, AddressOf DataLoad
				AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
			End If
		
		Else
			With ComboX
				.ComboID = "ForgID"
				.MenuID = "CLF"
				.DataSource = dtb
				MenuID = .MenuID
			End With

			If IsCreated = False Then
				IsCreated = True
				AddHandler ComboX.DataRefresh, AddressOf DataLoad
				AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
			End If
		End If
	End Sub
#End Region

#Region "----------------- Event 'MenuItemClick' -----------------"
	Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
		' Under Option Compare Text the name match ignores case; items other than mnuData do
		' nothing.
		Select Case sender.Name
			Case "mnuData" : DataLoad()
		End Select
	End Sub
#End Region
End Class
