' A two-step selection dialog built on a shared List object and one SessionID. On the first tab
' the find bar searches orders, and the grid shows only those with OrderDate on or before SODate.
' The checked orders' MRowIDs are saved under SessionID and TransID1. The second tab then loads
' item lines through List using the same SessionID, so the order list must be saved first. The
' checked items are saved under SessionID before the dialog returns OK. Option Compare Text makes
' string comparisons here case-insensitive, including the button-name match.
Option Compare Text

Imports System
Imports System.Linq
Imports System.Collections.Generic

Imports System.Drawing

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Imports Welvotro.Libs
Imports Welvotro.AP

Public Class PM_frmRequestCSO

	''' <summary>
	''' Generated once per form instance, so the saved order list, the item query and the saved item
	''' list all share one key.
	''' </summary>
	Property SessionID As String = JS_Funs.JS_NewID()
	''' <summary>
	''' The upper bound for the OrderDate filter on the first tab.
	''' </summary>
	Property SODate As Date

	Private Property TransID2 As String = "PR"
    Private Property TransID1 As String = "SO"

    ''' <summary>
    ''' Serves both tabs: ListLoad/ListBind feed the order grid, and ItemCSO_Get/ItemData feed the
    ''' item grid.
    ''' </summary>
    Private Property List As PM_clsRequestGet = New PM_clsRequestGet

    '-------------------------------------------------------------------------------------------------------
    ' Hiển thị
    '-------------------------------------------------------------------------------------------------------
    Private Sub Grid()
		dgcList.Dock = DockStyle.Fill
		Dim oGridLayout As New JS_GridLayout
		With oGridLayout
			.GridID = TransID1
			.GridView = dgvList
			.Layout()
		End With
		With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            ' Amount columns are hidden here, after the saved layout is applied, so the layout
            ' cannot show them again.
            .Columns("OrglAmt").Visible = False
            .Columns("BaseAmt").Visible = False
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim oGridLayout4 As New JS_BandLayout
        With oGridLayout4
            .GridID = "SOCPR"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            ' Item selection is read from dgbItem.CheckSelection in BefSave and ItemSaved.
            .IsCustomSelection = True
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim oJS_Find As New JS_Find()
        With oJS_Find
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oJS_Find)
            ' This condition is passed to the find bar alongside the default BranchID match.
            .Except = "((S.iApp>=3) AND (S.iClosed=0) AND (S.iSOType>0))"
			.FindLoad(TransID1)
			.Find()
		End With
	End Sub

	Private Sub DataFind(ByVal where As String)
		List.ListLoad(where)
		dgcList.DataSource = List.ListBind
        ' The date limit is a view filter rather than part of the query, so rows with later dates
        ' are still loaded but stay hidden.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[OrderDate] <= ?", SODate)
    End Sub

	''' <summary>
	''' Tab 1 enables only the Grid button, which moves forward. Tab 2 enables Print, which goes
	''' back, and Pivot, which confirms.
	''' </summary>
	Private Sub TabPage(ByVal iTab As Byte)
		Select Case iTab
			Case 1
				page1.PageVisible = True
				page2.PageVisible = False

				JS_PrintBar1.PrintEnable = False
				JS_PrintBar1.GridEnable = True
				JS_PrintBar1.PivotEnable = False

			Case 2
				page1.PageVisible = False
				page2.PageVisible = True

				JS_PrintBar1.PrintEnable = True
				JS_PrintBar1.GridEnable = False
				JS_PrintBar1.PivotEnable = True
		End Select
	End Sub

    Private Function Listed() As Boolean
        Dim o As New CZ_clsSelectedList
        With o
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clearing this session's earlier list first keeps rows from piling up when the user
            ' goes back and moves forward again.
            .DataDel()
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                ' GetSelectedRows returns view row handles, and GetDataRow maps each one to its
                ' source row.
                Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = dr.Item("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim oList As New CZ_clsItemList
        With oList
            .SessionID = SessionID
            .DataDel()
            For Each r As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd()
                    .Item("SOMRowID") = r("SOMRowID")
                    .Item("SODRowID") = r("SODRowID")
                    .Item("ViewI3ID") = r("ViewI3ID")
                    ' The saved quantity is the row's remaining quantity, not its ordered
                    ' quantity.
                    .Item("QtyUM1") = r("QtyUM1RM")
                End With
                ' This is overwritten on each pass, so it ends up holding the SOID of the last
                ' selected row.
                MenuAllow.EntryID = r("SOID")
            Next
            Return .DataSave()
        End With
    End Function

	''' <summary>
	''' Tab 1 checks the order grid's selection and tab 2 checks the item grid's selection; an empty
	''' selection shows a message and returns False.
	''' </summary>
	Private Function BefSave(ByVal iTab As Byte) As Boolean
		JS_PrintBar1.Msg = ""
		If iTab = 1 Then
			If Not (dgvList.GetSelectedRows.Count > 0) Then
				JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
				Return False
			End If
		Else
			If Not (dgbItem.CheckSelection.SelectedRows.Count > 0) Then
				JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
				Return False
			End If
		End If
		Return True
	End Function

    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.ItemCSO_Get()
        dgcItem.DataSource = List.ItemData
    End Sub

	Private Sub Selected()
		If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        ' Setting DialogResult closes a modal form and reports OK to the caller.
        DialogResult = DialogResult.OK
	End Sub

	Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		ShowFull()
        ' Set before the find bar loads, so any search it triggers uses the right transaction ID.
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                ' ItemLoad relies on the list saved by Listed, so a failed save stops the move to
                ' tab 2.
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Lines with nothing remaining are never highlighted.
                If dr("QtyUM1RM") <= 0 Then Exit Sub
                ' A delivery date two days before today gives DateDiff of -2, so the cell turns
                ' Tomato.
                If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

End Class
