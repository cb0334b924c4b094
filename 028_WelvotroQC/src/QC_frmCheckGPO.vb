' A two-step selection dialog. The first tab lists rows from a branch-filtered search, shown only
' up to PODate, and the user ticks some. The second tab lists the items of those rows, and the
' user ticks some of them. Moving forward stores the ticked MRowIDs under SessionID, and the item
' list is then fetched with that same SessionID. Confirming stores the ticked items under the
' session and closes the dialog with OK.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class QC_frmCheckGPO
    Inherits JS_Form
    ''' <summary>
    ''' A new ID is made for each form instance. It keys both saved selections, so it must not
    ''' change between the two steps.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Private Property TransID1 As String = "PO"
    Private Property TransID2 As String = "QC"
    Public Property ObjectID As String
    Public Property PODate As Date
    ''' <summary>
    ''' Stays False when the user confirms through the pivot button. It is True when the user
    ''' confirms through the added menu item, so the caller can tell the two apart after OK.
    ''' </summary>
    Public Property IsAppend As Boolean = False
    Private Property List As New QC_clsCheckGet
#Region "1.Load"
    ''' <summary>
    ''' Both grids use checkbox multi-select because Listed and ItemSaved read GetSelectedRows.
    ''' Their layouts are keyed "PO" and "PO2QC".
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim F As New JS_GridLayout
        With F
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim Z As New JS_GridLayout
        With Z
            .GridID = "PO2QC"
            .GridView = dgvItem
            .GridLayout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim FSub As New JS_Find
        With FSub
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FSub)
            ' The search only returns rows with iApp of at least 3 that are not closed and are not
            ' parent rows. The second condition is appended with AND, so all of them apply.
            .Except = " (P.iApp>=3) AND (P.iClosed=0)"
            .Except &= " AND (P.IsParent=0)"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' This filters the view, not the query. For example, if PODate is the 10th, rows dated the
        ' 10th or earlier are shown and later ones stay loaded but hidden.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[OrderDate] <= ?", PODate)
    End Sub
    ''' <summary>
    ''' Tab 1 enables only the grid button, which moves forward. Tab 2 enables print, which goes
    ''' back, and pivot, which confirms. Any other value changes nothing.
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
        Dim OX As New CZ_clsSelectedList
        With OX
            .SessionID = Me.SessionID

            .MenuID = TransID1
            ' Rows saved earlier for this session and menu are cleared first. Going back and
            ' forward again therefore replaces the selection instead of adding to it.
            .DataDel()
            Dim Row As DataRow
            For i = 0 To dgvList.GetSelectedRows.Count - 1
                Row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = Row("MRowID")
                .DataAdd()

            Next
            ' The DataSave result decides whether the flow moves on to tab 2.
            Return .DataSave
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim OT As New CZ_clsItemList
        With OT
            .SessionID = Me.SessionID
            .DataDel()

            For i = 0 To dgvItem.GetSelectedRows().Count - 1
                Dim Row2 As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                ' DataAdd returns the new row, which is filled with the two keys read from the
                ' selected item row.
                Dim RowT As DataRow = .DataAdd
                With RowT
                    .Item("POMRowID") = Row2("POMRowID")
                    .Item("ViewI3ID") = Row2("ViewI3ID")

                End With
                ' This is overwritten on each pass, so it ends holding the POID of the last
                ' selected row.
                MenuAllow.EntryID = Row2("POID")
            Next
            Return .DataSave()

        End With
    End Function
    ''' <summary>
    ''' The message is cleared first. The method returns False with a message when the grid for the
    ''' given step has no ticked rows.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If Not dgvList.GetSelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not dgvItem.GetSelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = Me.SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' On a form shown with ShowDialog, this closes it and returns OK to the caller.
        DialogResult = DialogResult.OK
    End Sub
#End Region
#Region "2.Event Handles"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' List needs TransID1 before any search loads data.
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' The button is identified late-bound by its Name. Names not listed here are ignored.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then
                    Exit Sub
                End If
                If Not Listed() Then
                    Exit Sub
                End If
                TabPage(2)
                ItemLoad()

        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        IsAppend = False
        Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub
#End Region

End Class
