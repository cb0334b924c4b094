' A two-step picker dialog: the first tab lists documents of transaction type TransID1 that meet
' the search bar criteria, and the second tab lists item rows for the documents the user checked.
' Moving from tab 1 to tab 2 saves the checked MRowIDs under SessionID, and then loads items for
' that same SessionID. Confirming on tab 2 saves the checked item rows under SessionID and closes
' the dialog with OK. IsAppend records which confirm command was used.
Imports Welvotro.Libs

Public Class QC_frmCheckGSI
    Inherits Libs.JS_Form

#Region "Properties"
    ''' <summary>
    ''' Generated once per form instance, so the saves in Listed and ItemSaved and the query in
    ''' ItemLoad all share one key.
    ''' </summary>
    Public Property SessionID As String = Libs.JS_Funs.JS_NewID()
    Private Property TransID1 As String = "SI"
    Public Property ObjectID As String
    Public Property SIDate As Date
    Public Property IsAppend As Boolean = False
    Private Property List() As New QC_clsCheckGet
#End Region
#Region "Logic"
    Private Sub Grid()
        'DataGrid List
        dgcList.Dock = DockStyle.Fill
        ' Each grid loads its layout by GridID: the list grid uses TransID1 ("SI") and the item
        ' grid uses its own ID.
        With New Libs.JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            ' Checkbox row selection feeds GetSelectedRows, which Listed, ItemSaved and BefSave
            ' all rely on.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        'DataGrid Item
        dgcItem.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "SI2QC"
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
        Dim _FindID As New Libs.JS_Find
        With _FindID
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(_FindID)
            ' Keeps only rows with iApp of at least 3, iClosed equal to 0, and TransID equal to
            ' TransID1.
            .Except = " (G.iApp>=3) AND (G.iClosed=0)"
            .Except += " AND (G.TransID='" & TransID1 & "')"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' A view filter, not a query filter: with SIDate on the 10th, a document dated the 11th is
        ' loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", SIDate)
    End Sub
    ''' <summary>
    ''' Tab 1 enables only the grid button, which advances. Tab 2 enables print, which returns to
    ''' tab 1, and pivot, which confirms.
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
        Dim _List As New AP.CZ_clsSelectedList
        With _List
            .SessionID = SessionID
            .MenuID = TransID1
            ' DataDel runs before any DataAdd, and each DataAdd records the MRowID set just before
            ' it.
            .DataDel()
            Dim oRow As DataRow
            For i As Integer = 0 To dgvList.GetSelectedRows().Count - 1
                oRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = oRow("MRowID")
                .DataAdd()
            Next
            ' A False result stops ClickAft before the tab switch.
            Listed = .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim _ListItem As New AP.CZ_clsItemList
        With _ListItem
            .SessionID = SessionID
            .DataDel()
            Dim _oRow As DataRow
            For i As Integer = 0 To dgvItem.GetSelectedRows().Count - 1
                _oRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                ' The item's GAMRowID column is stored as ViewW3ID. SOMRowID and ViewI3ID keep
                ' their names.
                With .DataAdd
                    !SOMRowID = _oRow("SOMRowID")
                    !ViewW3ID = _oRow("GAMRowID")
                    !ViewI3ID = _oRow("ViewI3ID")
                End With
                ' Overwritten on every pass, so after the loop it holds the DocumentID of the last
                ' selected row.
                MenuAllow.EntryID = _oRow("DocumentID")
            Next
            ItemSaved = .DataSave
        End With
    End Function
    ''' <summary>
    ''' Any iTab other than 1 checks the item grid. The message tells the user to pick at least one
    ''' row.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows().Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgvItem.GetSelectedRows().Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function

    'Item
    Private Sub ItemLoad()
        ' Item_Get runs with the SessionID that Listed saved under.
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Validate, then save, then set OK. A failure at either step leaves the dialog open with the
    ''' result unchanged.
    ''' </summary>
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region "Handle"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set before FindBarLoad can trigger any list load.
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
        ' Adds an Append entry under the pivot button. Its click raises MenuClick.
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' sender is late-bound, so only the Name string picks the branch.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' Advancing needs at least one checked row and a successful save.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub
                TabPage(2)
                'Item
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        ' The pivot button confirms with IsAppend False, and the Append menu item confirms with
        ' IsAppend True.
        IsAppend = False
        Selected()
    End Sub
    Private Sub JS_PrintBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub
#End Region
End Class
