' Runs a two-step selection dialog. The first tab lists parent orders for the given ObjectID,
' filtered by branch and dated no later than PODate; the user ticks orders and presses the grid
' button. Listed then stores the ticked orders under SessionID, the dialog switches to the second
' tab and loads their item lines. The pivot button stores the ticked item rows under the same
' SessionID and closes the dialog with OK. SessionID is the shared key that ties the saved orders,
' the item load and the saved items together.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Public Class PM_frmOrderGPO
    Inherits Libs.JS_Form
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property ObjectID As String
    Public Property PODate As Date
    Private Property TransID1 As String = "PO"
    ''' <summary>
    ''' One object holds both the order list (ListBind) and the item lines (ItemData). Me_Load sets
    ''' its TransID1 before any load.
    ''' </summary>
    Private Property List As New PM_clsOrderGet
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        ' Checkbox row selection is what Listed and BefSave(1) read. The amount columns are hidden
        ' when the default IsOnlyQty setting is on.
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            If AP_Shared.DefaultPM.IsOnlyQty = True Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "PO2PO"
            .BandGrid = dgbItem
            .Layout()
        End With
        ' Custom selection adds the ColumnSelection checkbox column and moves it to the first
        ' position. ItemSaved and BefSave(2) read its CheckSelection.
        With dgbItem
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim branchFind As New JS_Find
        With branchFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(branchFind) 'Load thanh tìm kiếm
            ' A fixed condition is added to every search: iApp at least 3, iClosed 0, matching
            ' ObjectID and parent rows only. Single quotes are doubled so a value such as O'B
            ' becomes O''B and stays inside the literal.
            .Except = "((P.iApp>=3) AND (P.iClosed=0)"
            .Except &= " AND (P.ObjectID='" & Replace(ObjectID, "'", "''") & "')"
            .Except &= " AND (P.IsParent=1))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The date filter is applied in the grid after binding. Rows dated after PODate are hidden
        ' but stay in List.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", PODate)
    End Sub

    ''' <summary>
    ''' Tab 1 enables only the grid button, which moves forward. Tab 2 enables print, which goes
    ''' back, and pivot, which confirms.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                'Print bar
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                'Print bar
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    ''' <summary>
    ''' Clears this session's earlier selection first, so rows from a previous pass are not carried
    ''' over. It then adds one MRowID per ticked row and returns the save result.
    ''' </summary>
    Private Function Listed() As Boolean
        With New CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            Dim dr As DataRow
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                dr = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
                .MRowID = dr.Item("MRowID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
    ''' <summary>
    ''' Writes one dRowID per ticked item. MenuAllow.EntryID ends up holding the POID of the last
    ''' ticked row.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        With New CZ_clsItemList
            .SessionID = SessionID
            .DataDel()
            For Each dr As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("dRowID") = dr.Item("PODRowID")
                End With
                Me.MenuAllow.EntryID = dr.Item("POID")
            Next
            Return .DataSave
        End With
    End Function
    ''' <summary>
    ''' Clears the message first so an old warning does not linger. The check uses the list grid for
    ''' tab 1 and the item grid for any other value.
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
    ''' <summary>
    ''' Runs only after Listed succeeded, because it uses the same SessionID.
    ''' </summary>
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get(False)
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' The dialog stays open unless at least one item is ticked and the save succeeds.
    ''' </summary>
    Private Sub Selected()
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub
#Region "    Bind Event"
    ''' <summary>
    ''' The grids are laid out before FindBarLoad, which runs a search at once.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        List.TransID1 = TransID1
        Me.ShowFull()
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow would have nothing to colour.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                With dgbItem.GetDataRow(e.RowHandle)
                    ' Rows whose QtyUM0RM is 0 or less are never highlighted, even when overdue.
                    If .Item("QtyUM0RM") <= 0 Then Exit Sub
                    ' A negative day difference means DevDate has already passed. For example,
                    ' yesterday gives -1 and the cell turns Tomato, while today gives 0 and stays
                    ' plain.
                    If DateDiff(DateInterval.Day, Today, .Item("DevDate")) < 0 Then
                        e.Appearance.BackColor = Color.Tomato
                        e.Appearance.BackColor2 = Color.Tomato
                    End If
                End With
        End Select
    End Sub
#End Region
End Class
