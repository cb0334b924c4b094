' Lets the user pick sales-order lines in two steps. The find bar loads orders for the current
' branch into the first grid, and the grid then shows only orders dated on or before SODate. The
' Grid button saves the checked orders' MRowIDs under SessionID, switches to the second page and
' loads item lines for that session. The pivot button saves the checked lines' SODRowIDs under the
' same SessionID and closes with OK. Option Compare Text makes the string Select Case checks on
' button and column names ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils

Public Class PM_frmOrderGSO
    ''' <summary>
    ''' Made once per form instance and shared by both saved lists and the item query, which is what
    ''' links the chosen orders to the loaded lines.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property SODate As Date
    ''' <summary>
    ''' Serves as the grid layout ID, the find bar ID, the MenuID of the saved order list and List's
    ''' TransID1.
    ''' </summary>
    Private Property TransID1 As String = "SO"
    Private Property List As New PM_clsOrderGet

#Region "Gridview"
    Private Sub Grid()
        Me.dgcList.Dock = Windows.Forms.DockStyle.Fill

        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With

        With Me.dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

            ' These are hidden after Layout() runs, so the applied layout cannot show them again.
            .Columns("OrglAmt").Visible = False
            .Columns("BaseAmt").Visible = False
        End With

        Me.dgcItem.Dock = Windows.Forms.DockStyle.Fill

        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = "SO2PO"
            .BandGrid = dgbItem
            .Layout()
        End With

        With Me.dgbItem
            .IsCustomSelection = True
            ' Puts the check-box selection column first in the band.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
#End Region
#Region "Find"
    Private Sub FindBarLoad()
        Dim Branch As New JS_Find
        With Branch
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(Branch)

            ' The condition is split over two lines, and its parentheses only balance once the
            ' second part is appended.
            .Except = "((S.iApp>=3) AND (S.iClosed=0)"
            .Except &= " AND (S.iSOType<>1))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
#End Region
#Region "Data Grid Load"
    Private Sub DataFind(ByVal where As String)
        Me.List.ListLoad(where)
        Me.dgcList.DataSource = Me.List.ListBind

        ' This grid filter sits on top of the loaded rows. With SODate of 10 March, an order dated
        ' 10 March shows and one dated 11 March is hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", SODate)
    End Sub
#End Region
#Region "Tag"
    ''' <summary>
    ''' Any value other than 1 or 2 leaves the pages and buttons unchanged.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                Me.page1.PageVisible = True
                Me.page2.PageVisible = False

                Me.JS_PrintBar1.PrintEnable = False
                Me.JS_PrintBar1.GridEnable = True
                Me.JS_PrintBar1.PivotEnable = False
            Case 2
                Me.page1.PageVisible = False
                Me.page2.PageVisible = True

                Me.JS_PrintBar1.PrintEnable = True
                Me.JS_PrintBar1.GridEnable = False
                Me.JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
#End Region
#Region "Save"
    Private Function Listed() As Boolean
        Dim objList As New CZ_clsSelectedList
        With objList
            .SessionID = Me.SessionID
            .MenuID = Me.TransID1
            .DataDel()

            Dim Row As DataRow
            ' GetSelectedRows returns row handles, and GetDataRow turns each handle into its
            ' DataRow.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = Row("MRowID")
                .DataAdd()
            Next

            ' A False result stops btnGrid from moving to page 2.
            Listed = .DataSave
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim Quotes As New CZ_clsItemList
        With Quotes
            .SessionID = Me.SessionID
            .DataDel()

            For Each Row As DataRow In dgbItem.CheckSelection.SelectedRows
                Dim Row2 As DataRow = .DataAdd
                With Row2
                    .Item("SODRowID") = Row("SODRowID")
                End With
                ' This is overwritten on every pass, so after the loop it holds the SOID of the
                ' last checked line.
                Me.MenuAllow.EntryID = Row("SOID")
            Next

            Return .DataSave
        End With
    End Function

    Private Function BefSave(ByVal iTab As Byte) As Boolean
        Me.JS_PrintBar1.Msg = ""

        ' Tab 1 checks the order grid, and any other value checks the item grid.
        If iTab = 1 Then
            If Not dgvList.GetSelectedRows.Count > 0 Then
                Me.JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not dgbItem.CheckSelection.SelectedCount > 0 Then
                Me.JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
#End Region
#Region "Load Item"
    Private Sub ItemLoad()
        Me.List.SessionID = Me.SessionID
        Me.List.Item_Get(False)
        Me.dgcItem.DataSource = Me.List.ItemData
    End Sub
#End Region
#Region "Selected"
    Private Sub Selected()
        ' The dialog returns OK only if validation passes and the line list saves.
        If Not Me.BefSave(2) Then Exit Sub
        If Not Me.ItemSaved() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region "Me"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ShowFull()

        Me.List.TransID1 = Me.TransID1
        Call Grid()
        Call FindBarLoad()
        Call TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                Call TabPage(1)
            Case "btnGrid"
                ' The page stays on tab 1 unless at least one order is checked and the list saves,
                ' so ItemLoad never runs without a saved list.
                If Not Me.BefSave(1) Then Exit Sub
                If Not Me.Listed() Then Exit Sub
                Call TabPage(2)
                ' This must run after Listed, because Item_Get reads with the same SessionID the
                ' orders were just saved under.
                Call ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Selected()
    End Sub
#End Region

    Private Sub dgbItem_CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow below would have no row for them.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim Row As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Lines with QtyUM0RM of 0 or less are never highlighted, whatever their date.
                If Row("QtyUM0RM") <= 0 Then Exit Sub

                ' The day difference is negative only when DevDate is before today. Yesterday
                ' gives -1 and turns Tomato, while today gives 0 and is left as is.
                If DateDiff(DateInterval.Day, Today, CDate(Row("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
