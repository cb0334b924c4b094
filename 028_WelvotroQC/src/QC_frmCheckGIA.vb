' Lets the user pick documents of transaction type IA and then item rows from those documents,
' stores both selections under this form's SessionID, and closes with OK. On load the find bar is
' set up and searched, and each search fills the first grid through DataFind. The grid button
' checks the document selection, saves it, switches to page 2 and loads the item rows from List.
' The pivot button or the added menu item saves the checked items and sets IsAppend, so that
' property shows which of the two commands closed the dialog.
Imports DevExpress.Data.Filtering
Imports Welvotro.Libs

Public Class QC_frmCheckGIA
    Public Property SessionID As String
    Private Property TransID1 As String
    Private Property TransID2 As String
    Public Property ObjectID As String
    Public Property IADate As DateTime
    Public Property IsAppend As Boolean
    Private Property List As QC_clsCheckGet
    Public Sub New()
        ' Each instance gets a new ID, which keys the rows written by Listed and ItemSaved and
        ' read by ItemLoad.
        SessionID = JS_NewID()
        ' TransID1 doubles as the first grid's layout ID, the find bar's TransID filter and the
        ' menu ID of the saved document selection.
        TransID1 = "IA"
        TransID2 = "QC"
        IsAppend = False
        List = New QC_clsCheckGet
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Both grids use checkbox row selection, so GetSelectedRows returns the rows later saved by
    ''' Listed and ItemSaved.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim mGrid As JS_GridLayout = New JS_GridLayout
        With mGrid
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        dgcItem.Dock = DockStyle.Fill
        Dim mItem As JS_GridLayout = New JS_GridLayout
        With mItem
            .GridID = "IA2QC"
            .GridView = dgvItem
            .GridLayout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim mDefaultFind As JS_Find = New JS_Find
        With mDefaultFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(mDefaultFind)
            ' Fixed conditions: approval level at least 3, not closed, and TransID equal to
            ' TransID1.
            .Except = " (G.iApp>=3) AND (G.iClosed=0)"
            .Except &= " AND (G.TransID='" & TransID1 & "')"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' The date limit is a grid filter, not part of the query, so later rows are loaded but
        ' hidden. If IADate is never set, it stays at DateTime's default of 0001-01-01 and hides
        ' nearly every row.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[DocumentDate] <= ?", IADate)
    End Sub
    ''' <summary>
    ''' Page 1 enables only the grid button, which moves forward. Page 2 enables print, which goes
    ''' back, and pivot, which finishes.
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
        ' DataDel first clears this session's earlier picks for the menu, so going back and
        ' forward replaces the selection instead of adding to it.
        Dim mDel As AP.CZ_clsSelectedList = New AP.CZ_clsSelectedList
        With mDel
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
        End With
        For i = 0 To dgvList.GetSelectedRows.Count - 1
            Dim mRow As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            With mDel
                .MRowID = mRow.Item("MRowID")
                .DataAdd()
            End With
        Next
        Return mDel.DataSave()
    End Function
    ''' <summary>
    ''' GAMRowID is stored as ViewW3ID. MenuAllow.EntryID is overwritten on each pass, so it ends
    ''' with the DocumentID of the last selected row.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim mSelected As AP.CZ_clsItemList = New AP.CZ_clsItemList
        With mSelected
            .SessionID = SessionID
            .DataDel()
            For i = 0 To dgvItem.GetSelectedRows.Count - 1
                Dim mRow As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                Dim mItemAdd As DataRow = .DataAdd()
                With mItemAdd
                    .Item("ViewW3ID") = mRow.Item("GAMRowID")
                    .Item("ViewI3ID") = mRow.Item("ViewI3ID")
                End With
                MenuAllow.EntryID = mRow.Item("DocumentID")
            Next
        End With
        Return mSelected.DataSave()
    End Function
    Private Function BefSave(iTab As Byte) As Boolean
        ' The message is cleared first so an earlier warning does not remain after a valid
        ' selection.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgvItem.GetSelectedRows.Count <= 0 Then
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
        ' A blank selection or a failed save leaves the dialog open. Only success sets
        ' DialogResult to OK.
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
        ' The added menu item raises MenuClick, which finishes the same way as pivot but sets
        ' IsAppend to True.
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' ItemLoad runs only after Listed has stored the picked documents under the same
                ' SessionID. A failed check or save keeps the user on page 1.
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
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
End Class
