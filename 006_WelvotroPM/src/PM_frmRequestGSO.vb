Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Collections.Generic
Imports System.Data
Public Class PM_frmRequestGSO
    ''' <summary>
    ''' A new ID for each form instance; Listed, ItemLoad and ItemSaved all key their rows by it, so
    ''' the item list follows the orders saved in this session.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID()
    Public Property SODate As Date
    Private Property TransID1 As String = "SO"
    Private Property List As New PM_clsRequestGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oLayout As New JS_GridLayout
        ' The saved layout is applied first, so the selection settings and hidden columns below
        ' override it.
        With oLayout : .GridID = TransID1 : .GridView = dgvList : .Layout() : End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .Columns("OrglAmt").Visible = False
            .Columns("BaseAmt").Visible = False
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim oBand As New JS_BandLayout
        With oBand : .GridID = "SO2PR" : .BandGrid = dgbItem : .Layout() : End With
        With dgbItem

            ' Enables the checkbox selection that BefSave and ItemSaved read through
            ' CheckSelection, and puts its column first.
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim oFind As New JS_Find
        With oFind : .DataField = "BranchID" : .DataFunc = "Like" : .DataValue = JS_Common.JS_BranchID : End With
        With JS_FindBar1
            .IsLockNoneFind = False : .FindDefaultAdd(oFind)
            ' The clause is built across two lines, and its parentheses balance only after the
            ' second part is appended: S.iApp at least 3, S.iClosed 0 and S.iSOType not 1.
            .Except = "((S.iApp>=3) AND (S.iClosed=0)"
            .Except = .Except & " AND (S.iSOType<>1))"
            .FindLoad(TransID1) : .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' Rows load by the find clause and are then narrowed in the grid, so an order dated after
        ' SODate stays in ListBind but is hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", SODate)
    End Sub
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                JS_PrintBar1.PrintEnable = False : JS_PrintBar1.GridEnable = True : JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                JS_PrintBar1.PrintEnable = True : JS_PrintBar1.GridEnable = False : JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
    Private Function Listed() As Boolean
        Dim oList As New CZ_clsSelectedList
        With oList
            ' DataDel clears this session's earlier selection, so repeating the step replaces rows
            ' rather than adding to them.
            .SessionID = Me.SessionID : .MenuID = Me.TransID1 : .DataDel()
            Dim iRow As Integer = dgvList.GetSelectedRows.Count - 1
            Dim dr As DataRow
            For i As Integer = 0 To iRow
                dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = dr("MRowID") : .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim oList As New CZ_clsItemList
        With oList
            .SessionID = Me.SessionID : .DataDel()
            For Each dr As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd()
                    .Item("SOMRowID") = dr("SOMRowID")
                    .Item("SODRowID") = dr("SODRowID")
                    .Item("ViewI3ID") = dr("ViewI3ID")
                End With
                ' This is overwritten for each row, so EntryID ends up holding the SOID of the
                ' last checked item.
                MenuAllow.EntryID = dr("SOID")
            Next
            Return .DataSave()
        End With
    End Function
    ''' <summary>
    ''' Tab 1 checks the selected order rows and any other value checks the checked item rows. On
    ''' failure it sets a message asking for at least one row and returns False, which stops the
    ''' caller before anything is saved.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
            End If
        Else
            If dgbItem.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
            End If
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = Me.SessionID : List.Item_Get() : dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        ' Reached only after validation and a successful save.
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.ShowFull() : List.TransID1 = Me.TransID1
        Grid() : Call FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Dispatches on the clicked button's name. If validation or Listed fails, btnGrid leaves
        ' the form on tab 1.
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                TabPage(2) : ItemLoad()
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
                ' Rows with a remaining quantity of 0 or less are never highlighted, even when
                ' overdue.
                If dr("QtyUM1RM") <= 0 Then Exit Sub
                ' DateDiff gives DevDate minus today in days, so yesterday gives -1 and is
                ' coloured, while today gives 0 and is not.
                If DateDiff(DateInterval.Day, Today, CDate(dr("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato : e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
