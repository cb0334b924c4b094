' Runs a two-step picker: the first grid lists master records found by the find bar, narrowed on
' screen to MasterDate on or before MPDate, and the rows the user checks are saved under SessionID
' and TransID1. The second step loads the item lines for that same SessionID into the banded grid,
' where checked items are saved again under SessionID before the dialog returns OK. The print
' bar's buttons drive the flow: Grid moves forward, Print goes back, and Pivot confirms. Option
' Compare Text makes the name comparisons below case-insensitive.
Option Compare Text

Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System

Public Class PM_frmRequestGMP
    ''' <summary>
    ''' Each form instance gets a new ID, which ties both saved selections to the item load.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property MPDate As Date
    ''' <summary>
    ''' Serves as the layout ID, find bar ID, menu ID and List's transaction ID.
    ''' </summary>
    Private Property TransID1 As String = "MP"
    Private Property List As New PM_clsRequestGet
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
            .GridID = Me.TransID1
            .GridView = dgvList
            .Layout()
        End With
        ' Checkbox row selection lets the user tick several masters at once; Listed reads these
        ' rows.
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim _BandLayout As New JS_BandLayout
        With _BandLayout
            .GridID = "MP2PR"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' Moves the selection column to the first visible position.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim _Find As New JS_Find
        With _Find
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(_Find)
            ' Adds a fixed condition on M.iApp and M.iClosed to every search.
            .Except = "((M.iApp>=3) AND (M.iClosed=0))"
            .FindLoad(Me.TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The date filter is applied in the grid, not the query. If MPDate is never set, it stays
        ' at Date's default minimum, so almost every row is hidden.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[MasterDate] <= ?", MPDate)
    End Sub
    ''' <summary>
    ''' Only 1 and 2 are handled; any other value leaves the pages and buttons unchanged.
    ''' </summary>
    Private Sub TabPage(iTab As Byte)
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
        Dim _List As New CZ_clsSelectedList
        With _List
            .SessionID = Me.SessionID
            .MenuID = Me.TransID1
            ' Clears earlier rows for this session and menu first, so going forward twice does not
            ' add duplicates.
            .DataDel()
            Dim _dr As DataRow
            For i = 0 To dgvList.GetSelectedRows.Count - 1
                _dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = _dr("MRowID")
                .DataAdd()
            Next
            ' The caller stops unless the save succeeds.
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim _List As New CZ_clsItemList
        With _List
            .SessionID = Me.SessionID
            ' Deletes by SessionID alone, so only the current checks are kept.
            .DataDel()
            For Each _dr As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd()
                    .Item("SOMRowID") = _dr("SOMRowID")
                    .Item("MPMRowID") = _dr("MPMRowID")
                    .Item("SODRowID") = _dr("SODRowID")
                    .Item("ViewI3ID") = _dr("ViewI3ID")
                End With
                ' This is overwritten on each pass, so it ends up holding the last checked row's
                ' MPID.
                MenuAllow.EntryID = _dr("MPID")
            Next
            Return .DataSave()
        End With
    End Function
    Private Function BefSave(iTab As Byte) As Boolean
        ' The message is cleared first, so an old warning does not remain after a valid selection.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count = 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgbItem.CheckSelection.SelectedCount = 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = SessionID
        ' This depends on Listed having already saved the chosen masters under this SessionID.
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' On a form shown with ShowDialog, setting DialogResult closes it.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        Me.List.TransID1 = Me.TransID1
        Me.Grid()
        Me.FindBarLoad()
        Me.TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Me.DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                Me.TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                ' The page switches only after the list is saved, so the item grid never loads a
                ' stale session.
                If Not Listed() Then Exit Sub
                Me.TabPage(2)
                Me.ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Me.Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows and have no DataRow to read.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim _Dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Rows whose QtyUM1RM is 0 or less are never highlighted, even when overdue.
                If _Dr("QtyUM1RM") <= 0 Then Exit Sub
                ' A negative DateDiff means DevDate is before today. For example, a DevDate of
                ' yesterday gives -1 and is painted tomato, while today gives 0 and is left plain.
                If DateDiff(DateInterval.Day, Today, _Dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
