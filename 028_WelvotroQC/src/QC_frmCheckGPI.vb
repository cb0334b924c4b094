' A two-step picker for documents and their items. The find bar lists document headers where
' G.iApp is at least 3, G.iClosed is 0 and TransID is TransID1. The grid then hides headers dated
' after PIDate. The checked headers are saved under SessionID, the second page loads items for
' that session, and the checked items are saved under the same SessionID. The form then closes
' with OK, and IsAppend tells the caller which command was used.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class QC_frmCheckGPI

    ''' <summary>
    ''' A new ID is made for each form instance. The selected-list store, the item-list store and
    ''' List.Item_Get all use it, which ties both steps together.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Private Property TransID1 As String = "PI"
    Private Property TransID2 As String = "QC"
    Public Property ObjectID As String
    Public Property PIDate As Date
    ''' <summary>
    ''' ClickPivot sets this to False and the append menu item sets it to True, just before Selected
    ''' runs.
    ''' </summary>
    Public Property IsAppend As Boolean = False

    ''' <summary>
    ''' This object holds both the header list for page 1 and the item data for page 2.
    ''' </summary>
    Private Property List As QC_clsCheckGet = New QC_clsCheckGet

    '---------------------------------------------
    '---------------------------------------------
    Private Sub Grid()
        Me.dgcList.Dock = Windows.Forms.DockStyle.Fill
        Dim mGrid As JS_GridLayout = New JS_GridLayout()
        Dim mGrid1 As JS_GridLayout
        With mGrid
            .GridID = TransID1
            .GridView = Me.dgvList
            .GridLayout()
        End With
        '
        With Me.dgvList
            ' Checkbox row selection makes GetSelectedRows return the checked rows that Listed
            ' reads.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
        '---------------------------------------------------
        '---------------------------------------------------
        Me.dgcItem.Dock = Windows.Forms.DockStyle.Fill
        mGrid1 = New JS_GridLayout()
        With mGrid1
            .GridID = "PI2QC"
            .GridView = Me.dgvItem
            .GridLayout()
        End With
        '
        With Me.dgvItem
            ' This grid uses the same checkbox selection, which ItemSaved reads.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    '
    Private Sub FindBarLoad()
        Dim mFind As JS_Find = New JS_Find()
        With mFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        '
        With Me.JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(mFind)
            ' This fixed condition is added on top of any user criteria. It keeps only rows with
            ' G.iApp of at least 3 that are not closed.
            .Except = " (G.iApp>=3) AND (G.iClosed=0)"
            .Except += " AND (G.TransID='" + Me.TransID1 + "')"
            .FindLoad(Me.TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        Me.List.ListLoad(_Where)
        Me.dgcList.DataSource = List.ListBind
        ' The date limit is a view filter applied after binding. With PIDate on the 10th, a header
        ' dated the 12th stays loaded but is hidden and cannot be checked.
        Me.dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", PIDate)
    End Sub

    Private Sub TabPage(ByVal iTab As Byte)
        ' Any value other than 1 or 2 leaves the pages and buttons unchanged.
        Select Case iTab
            Case 1
                Me.page1.PageVisible = True
                Me.page2.PageVisible = False
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                Me.page1.PageVisible = False
                Me.page2.PageVisible = True

                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
    '
    Private Function Listed() As Boolean
        Dim SerList As CZ_clsSelectedList = New CZ_clsSelectedList()
        '
        With SerList
            .SessionID = Me.SessionID
            .MenuID = Me.TransID1
            ' DataDel runs before any row is added, so the save is built only from the rows
            ' checked now.
            .DataDel()
            '
            Dim _Row As DataRow
            For r As Integer = 0 To Me.dgvList.GetSelectedRows().Count - 1
                ' GetSelectedRows returns row handles, and GetDataRow maps each handle to its
                ' DataRow.
                _Row = dgvList.GetDataRow(dgvList.GetSelectedRows(r))
                .MRowID = CStr(_Row("MRowID"))
                .DataAdd()
            Next
            '
            Return .DataSave()
        End With
    End Function
    '
    Private Function ItemSaved() As Boolean
        Dim ItemList As CZ_clsItemList = New CZ_clsItemList
        With ItemList
            .SessionID = Me.SessionID
            .DataDel()
            For r As Integer = 0 To Me.dgvItem.GetSelectedRows().Count - 1
                Dim _Row As DataRow = Me.dgvItem.GetDataRow(Me.dgvItem.GetSelectedRows(r))
                Dim NewRow As DataRow = .DataAdd()
                '20190604
                With NewRow
                    .Item("POMRowID") = _Row("POMRowID")
                    ' The source column GAMRowID is stored under the target name ViewW3ID.
                    .Item("ViewW3ID") = _Row("GAMRowID")
                    .Item("ViewI3ID") = _Row("ViewI3ID")
                End With
                '
                MenuAllow.EntryID = CStr(_Row("DocumentID"))
            Next
            '
            Return .DataSave()
        End With
    End Function
    '
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        ' The message is cleared first, so an old warning does not stay after a passing check.
        Me.JS_PrintBar1.Msg = ""
        ' A value of 1 checks the header grid, and any other value checks the item grid.
        If iTab = 1 Then
            If Me.dgvList.GetSelectedRows().Count <= 0 Then
                Me.JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Me.dgvItem.GetSelectedRows().Count <= 0 Then
                Me.JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If

        End If

        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = Me.SessionID
        List.Item_Get()
        '
        Me.dgcItem.DataSource = List.ItemData
    End Sub

    Private Sub Selected()
        ' The order is validate, then save, then set OK. If either step fails, the dialog stays
        ' open with its state unchanged.
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        '
        Me.DialogResult = DialogResult.OK

    End Sub
    '
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TransID1 is passed to List before any search reaches DataFind.
        Me.List.TransID1 = Me.TransID1
        '
        Me.Grid()
        Me.FindBarLoad()
        Me.TabPage(1)
        ' This item is added under btnPivot, and clicking it raises MenuClick, which selects in
        ' append mode.
        Me.JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        Me.DataFind(Me.JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                Me.TabPage(1)
            Case "btnGrid"
                ' Items are loaded only after the header selection has been saved under the same
                ' SessionID. A failed check or save keeps the user on page 1.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub

                Me.TabPage(2)
                ' load item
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
