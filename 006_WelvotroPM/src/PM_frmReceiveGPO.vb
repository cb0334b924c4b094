' A two-step dialog for picking purchase-order lines. On load the find bar is seeded with the
' current branch and the given OrglID, and it is limited to approved, open, non-parent orders of
' ObjectID; each search fills the header grid, showing only orders dated on or before PODate. The
' grid button saves the checked headers as a selection list keyed by SessionID, switches to the
' second page and loads their detail lines through the same PM_clsReceiveGet instance. The pivot
' button saves the checked detail rows under the same SessionID and closes the dialog with OK.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class PM_frmReceiveGPO : Inherits JS_Form
    ''' <summary>
    ''' Set once per dialog in the constructor, so the header selection, the item list and the item
    ''' query all share one key.
    ''' </summary>
    Public Property SessionID() As String
    Public Property TransID2() As String
    Public Property ObjectID() As String
    Public Property OrglID() As String
    Public Property PODate() As Date
    ''' <summary>
    ''' Holds both the header list and the detail data; its TransID1 and TransID2 are set in
    ''' Me_Load, before the first search can run.
    ''' </summary>
    Private Property List() As PM_clsReceiveGet


    Public Sub New()
        SessionID = JS_Funs.JS_NewID()
        List = New PM_clsReceiveGet
        InitializeComponent()
    End Sub
#Region " Local Load/Save "
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "PO"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            ' In quantity-only mode the two amount columns are hidden.
            If AP.AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "PO2PI"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            ' Checkbox selection on the banded grid is what ItemSaved and BefSave(2) read through
            ' CheckSelection; its selector column is moved to the first visible position.
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim findBranch As New JS_Find
        With findBranch
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With

        Dim findOrgl As New JS_Find
        With findOrgl
            .DataField = "OrglID"
            .DataFunc = "Like"
            .DataValue = OrglID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(findBranch)
            .FindDefaultAdd(findOrgl)

            ' The clause opens one parenthesis here and closes it with the final "))". ObjectID
            ' has its single quotes doubled so the value stays inside the SQL string literal.
            .Except = "((P.iApp>=3) AND (P.iClosed=0)"
            .Except &= " AND (P.IsParent=0)"
            .Except &= " AND (P.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad("PO")
            .Find()
        End With
    End Sub
#End Region
#Region " Local Declarations "
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The date limit is a grid filter applied after loading, not part of the where clause
        ' passed to ListLoad.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", PODate)
    End Sub
    ''' <summary>
    ''' Page 1 enables only the grid button, which moves forward. Page 2 enables print, which goes
    ''' back to page 1, and pivot, which confirms.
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
        Dim IList As New CZ_clsSelectedList
        Dim iRow As DataRow
        Dim i As Integer
        With IList
            .SessionID = SessionID
            .MenuID = "PO"
            ' Clears this session's earlier "PO" selection, so pressing the grid button again
            ' replaces the list instead of adding to it.
            Call .DataDel()

            ' GetSelectedRows returns row handles, so each one is turned back into a DataRow to
            ' read MRowID.
            For i = 0 To dgvList.GetSelectedRows.Count - 1
                iRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = iRow("MRowID")
                Call .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        With New CZ_clsItemList
            .SessionID = SessionID
            .DataDel()
            For Each oRow As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("dRowID") = oRow("PODRowID")
                End With
                ' Overwritten on every pass, so after the loop it holds the POID of the last
                ' checked row.
                MenuAllow.EntryID = oRow("POID")
            Next
            Return .DataSave()
        End With
    End Function
    ''' <summary>
    ''' iTab 1 checks the header grid and any other value checks the detail grid; on failure the
    ''' message is shown on the print bar.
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
    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
            dgcItem.DataSource = .ItemData
        End With
    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' Setting DialogResult closes a dialog that was shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region " Local Events "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With List
            .TransID1 = "PO"
            .TransID2 = TransID2
        End With
        Grid()
        FindBarLoad()
        Me.ShowFull()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Option Compare Text makes these name matches case-insensitive.
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                ' Exit Select keeps the user on page 1 when nothing is checked or the selection
                ' fails to save.
                If Not BefSave(1) Then Exit Select
                If Not Listed() Then Exit Select
                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
#End Region
#Region " Interface Events "

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim iRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Rows with nothing remaining (QtyUM0RMS at or below 0) keep the default colour.
                If iRow("QtyUM0RMS") <= 0 Then Exit Sub
                ' A delivery date before today counts as overdue. For example, yesterday gives a
                ' DateDiff of -1 and is painted Tomato, while today gives 0 and stays unpainted.
                If DateDiff(DateInterval.Day, Today, CDate(iRow("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub

#End Region
End Class
