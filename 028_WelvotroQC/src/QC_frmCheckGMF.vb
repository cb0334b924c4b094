' A two-step selection dialog. First, the find bar loads documents into the upper grid, and the
' user checks the ones they want. Their MRowIDs are saved under this form's SessionID. Next, the
' item grid is loaded with that same SessionID, and the user checks items. The checked items are
' saved and the dialog closes with OK. IsAppend tells whether the pivot button or the added menu
' entry ended the dialog.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Public Class QC_frmCheckGMF
    ''' <summary>
    ''' A new ID is made for each form instance. It keys the saved selection, the item load and the
    ''' saved items, so they stay linked.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property TransID1 As String = "MF"
    Public Property ObjectID As String

    ''' <summary>
    ''' This must be set before the form loads. At its default, DateTime.MinValue, practically no
    ''' document passes the date filter.
    ''' </summary>
    Public Property MFDate As DateTime
    Public Property IsAppend As Boolean = False

    ''' <summary>
    ''' Shared by both steps. It loads the document list and, later, the items.
    ''' </summary>
    Private Property List As QC_clsCheckGet = New QC_clsCheckGet

    ''' <summary>
    ''' Both grids use checkbox row selection, so GetSelectedRows returns the checked rows. The list
    ''' grid's layout is keyed by TransID1, and the item grid's by the fixed key "MF2QC".
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _GridLayout As New JS_GridLayout
        With _GridLayout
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
        Dim _GridLayout2 As New JS_GridLayout
        With _GridLayout2
            .GridID = "MF2QC"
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
        Dim _AndFind As New JS_Find
        With _AndFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(_AndFind)
            ' Only rows with G.iApp of at least 3, G.iClosed equal to 0 and the form's TransID are
            ' offered. This applies on top of the branch condition added above.
            .Except = " (G.iApp>=3) AND (G.iClosed=0)"
            .Except += " AND (G.TransID='" + TransID1 + "')"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind

        ' Applied after binding as a grid-side filter. For example, with MFDate set to the 10th, a
        ' document dated the 11th is loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", MFDate)
    End Sub

    'TabPage
    Private Sub TabPage(ByVal iTab As Byte)
        ' Tab 1 enables only the grid button, which moves forward. Tab 2 enables print, which goes
        ' back, and pivot, which finishes.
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

    'Save List
    Private Function Listed() As Boolean
        Dim _List As New CZ_clsSelectedList
        With _List
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            Dim rRow As DataRow
            ' Only checked rows are stored. The selected-list delete runs first, so each forward
            ' click rebuilds the stored selection.
            For n As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                rRow = dgvList.GetDataRow(dgvList.GetSelectedRows(n))
                .MRowID = rRow("MRowID")
                .DataAdd()
            Next
        End With
        Return _List.DataSave()
    End Function

    'Save Item
    Private Function ItemSaved() As Boolean
        ' Saves each checked item's three IDs under SessionID. Note that ViewW3ID is filled from
        ' the GAMRowID column.
        Dim _Item As New CZ_clsItemList
        With _Item
            .SessionID = SessionID
            .DataDel()
            Dim rRow As DataRow
            For n As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
                rRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(n))
                With .DataAdd()
                    .Item("MOMRowID") = rRow("MOMRowID")
                    .Item("ViewW3ID") = rRow("GAMRowID")
                    .Item("ViewI3ID") = rRow("ViewI3ID")
                End With
                ' This is overwritten on each pass. It ends holding the DocumentID of the last row
                ' returned by GetSelectedRows.
                MenuAllow.EntryID = rRow("DocumentID")
            Next
        End With
        Return _Item.DataSave()
    End Function
    ''' <summary>
    ''' Returns False and shows a message asking for at least one row when the grid for the given
    ''' tab has no checked row. Tab 1 checks the list grid, and any other value checks the item
    ''' grid.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If Not (dgvList.GetSelectedRows.Count > 0) Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not (dgvItem.GetSelectedRows.Count > 0) Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        ' The dialog result is set only after validation and the save both succeed, so a failed
        ' save leaves the form open.
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' The selection must be saved before ItemLoad, since the item load uses the same
                ' SessionID.
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        ' A pivot click finishes in normal mode, while the added menu entry finishes with IsAppend
        ' set to True.
        IsAppend = False
        Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub

End Class
