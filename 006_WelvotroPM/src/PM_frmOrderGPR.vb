' A two-step picker form: the first tab lists records found through the find bar, which is preset
' to the current branch, and the grid further hides rows whose RequestDate is after PRDate. The
' user ticks rows there, and the choice is saved under SessionID. The second tab loads item lines
' for that same session, and the ticked lines are saved as an item list before the form closes
' with DialogResult OK. Listed must therefore succeed before ItemLoad runs. Option Compare Text
' makes string comparisons, such as the Select Case on sender.Name, case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class PM_frmOrderGPR
    ''' <summary>
    ''' Generated once per form instance; it keys the saved row list, the item load and the saved
    ''' item list together.
    ''' </summary>
    Property SessionID As String = JS_NewID()
    Property PRDate As Date
    Private Property TransID1 As String = "PR"
    ''' <summary>
    ''' Shared by DataFind for the first tab and ItemLoad for the second; Me_Load sets its TransID1
    ''' before the first search.
    ''' </summary>
    Private Property List As New PM_clsOrderGet
    Private Sub Grid()
        'Danh sách . Xác nhận 
        dgcList.Dock = DockStyle.Fill
        Dim L As New JS_GridLayout
        With L
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        dgcItem.Dock = DockStyle.Fill
        Dim B As New JS_BandLayout
        With B
            .GridID = "PR2PO"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' IsCustomSelection adds the checkbox column, which is then moved to the first visible
            ' position.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim Ft As New JS_Find
        With Ft
            .DataField = "BranchID" : .DataFunc = "Like" : .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(Ft)
            .Except = "((P.iApp>=3) AND (P.iClosed=0))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The filter sits on the view, not the data, so rows dated after PRDate stay loaded but
        ' hidden; if PRDate is never set, its default minimum date hides every row with a later
        ' RequestDate.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[RequestDate] <= ?", PRDate)
    End Sub
    ''' <summary>
    ''' Exactly one page is visible, and the print-bar buttons are swapped: Grid advances from page
    ''' 1, Pivot confirms on page 2, and Print returns to page 1.
    ''' </summary>
    Private Sub TabPage(iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True : page2.PageVisible = False
                JS_PrintBar1.PrintEnable = False : JS_PrintBar1.GridEnable = True : JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False : page2.PageVisible = True
                JS_PrintBar1.PrintEnable = True : JS_PrintBar1.GridEnable = False : JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    'Function Saved

    Private Function Listed() As Boolean
        Dim List As New CZ_clsSelectedList
        With List
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clears earlier entries for this session and menu, so going back and advancing again
            ' replaces the list instead of adding to it.
            .DataDel()
            Dim dRow As DataRow
            ' GetSelectedRows returns row handles, which are turned into data rows to read MRowID.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                dRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = dRow("MRowID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim List As New CZ_clsItemList
        With List
            .SessionID = SessionID
            .DataDel()
            For Each Dr As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("dRowID") = Dr("PRDRowID")
                End With
                ' Overwritten on each pass, so it ends holding the PRID of the last ticked line.
                MenuAllow.EntryID = Dr("PRID")
            Next
            Return .DataSave
        End With
    End Function

#Region "Function Load"
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get(False)
        dgcItem.DataSource = List.ItemData
    End Sub
#End Region

    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        Select Case iTab
            Case 1
                If dgvList.GetSelectedRows.Count <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
            Case Else
                If dgbItem.CheckSelection.SelectedCount <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        End Select
        Return True
    End Function
    Private Sub Selected()
        'Check 1
        If Not BefSave(2) Then Exit Sub

        'Save 2
        If Not ItemSaved() Then Exit Sub
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#Region "Control"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' TransID1 must reach List before FindBarLoad triggers the first search.
        List.TransID1 = TransID1 : ShowFull()
        Grid() : FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                ' Advancing needs at least one ticked row and a successful save, otherwise page 1
                ' stays open.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub
                TabPage(2) : ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

#End Region

    'Custom Cell
    Private Sub dgbItem_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow would have nothing to read.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim Dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Lines with QtyUM1RM of 0 or less keep their normal colour.
                If Dr("QtyUM1RM") <= 0 Then Exit Sub
                ' DateDiff counts days from today to DevDate: a DevDate of yesterday gives -1 and
                ' is coloured, while today gives 0 and stays normal.
                If DateDiff(DateInterval.Day, Today, CDate(Dr("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
