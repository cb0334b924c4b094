' A two-step picker dialog in which the user first checks orders and then checks their item lines.
' On the first tab, the find bar loads orders into List, and a grid filter hides any row with
' MasterDate later than MPDate. The grid button or the LoadAll menu item saves the checked MRowIDs
' under SessionID and switches to the second tab, where the items for that session are loaded. The
' pivot button saves the checked item rows under the same SessionID and closes the dialog with OK.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class PM_frmOrderGMP

    ''' <summary>
    ''' A new ID is made once per form instance, so the selected-list save, the item load and the
    ''' item save all share one key.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    ''' <summary>
    ''' Serves as the list grid layout ID, the find bar ID, the selected-list MenuID and
    ''' List.TransID1.
    ''' </summary>
    Private Property TransID1 As String = "MP"
    ''' <summary>
    ''' Should be set before any search, because DataFind filters the list on it.
    ''' </summary>
    Public Property MPDate As Date
    Private Property List As New PM_clsOrderGet
    ''' <summary>
    ''' The order grid uses checkbox multi-select; the item band grid uses its own CheckSelection,
    ''' with the selection column moved to first position.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim gridP As New JS_GridLayout
        With gridP
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        '===========================================================
        dgcItem.Dock = DockStyle.Fill
        Dim gridD As New JS_BandLayout
        With gridD
            .GridID = "MP2PO"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' A default branch condition and a fixed extra condition on M.iApp and M.iClosed are added
    ''' before the saved finds for TransID1 load and the search runs.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim find0 As New JS_Find
        With find0
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(find0)
            .Except = "((M.iApp>=3) AND (M.iClosed=0))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' This filter works only on the grid, so List keeps the hidden rows. For example, with
        ' MPDate on the 10th, a row dated the 12th is hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[MasterDate] <= ?", MPDate)
    End Sub

    ''' <summary>
    ''' Any value other than 1 or 2 leaves the pages and buttons as they are.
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
        Dim hdl As New CZ_clsSelectedList
        With hdl
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clearing earlier rows first keeps a second pass from adding to the selections saved
            ' by an earlier one.
            .DataDel()
            Dim sl As DataRow
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                sl = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = sl.Item("MRowID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim hdl As New CZ_clsItemList
        With hdl
            .SessionID = SessionID
            .DataDel()
            ' Each checked row adds one item row. The MenuAllow.EntryID value is overwritten on
            ' every pass, so it ends up as the MPID of the last checked row.
            For Each sl As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("SOMRowID") = sl.Item("SOMRowID")
                    .Item("MPMRowID") = sl.Item("MPMRowID")
                    .Item("SODRowID") = sl.Item("SODRowID")
                    .Item("ViewI3ID") = sl.Item("ViewI3ID")
                End With
                MenuAllow.EntryID = sl.Item("MPID")
            Next
            Return .DataSave
        End With
    End Function
    ''' <summary>
    ''' The message is cleared on every call. A value of 1 checks the order grid; any other value
    ''' checks the item checkboxes.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgbItem.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub ItemLoad(ByVal IsAll As Boolean)
        List.SessionID = SessionID
        List.Item_Get(IsAll)
        dgcItem.DataSource = List.ItemData
    End Sub

    Private Sub Selected()
        ' DialogResult OK is set only when the check and the save both succeed, and setting it
        ' closes the form when it is shown modally.
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowFull()
        ' TransID1 is passed to List before FindBarLoad runs the first search.
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
        JS_PrintBar1.MenuItemAdd("btnGrid", "mnuAll", "Hiển thị cả mặt hàng không có kế hoạch mua.", "LoadAll", My.Resources.Resources.Notes2)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Because of Option Compare Text, these name matches ignore case.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' The selection must be saved before ItemLoad, since items are read back by
                ' SessionID.
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad(False)
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.MenuClick
        Select Case sender.Tag
            Case "LoadAll"
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad(True)
        End Select
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Return
        ' Negative handles, such as group rows, have no data row.
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            Case "DevDate"
                Dim sl As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Rows whose QtyUM1RM is 0 or less are never highlighted, whatever their DevDate.
                If sl.Item("QtyUM1RM") <= 0 Then Return
                ' This counts days from today to DevDate. A DevDate of yesterday gives -1 and is
                ' shaded; a DevDate of today gives 0 and is not.
                Dim s1 As Long = DateDiff(DateInterval.Day, Today, sl.Item("DevDate"))
                If s1 < 0 Then e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
        End Select
    End Sub
End Class
