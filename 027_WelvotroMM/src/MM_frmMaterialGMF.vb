' Lets the user pick documents and then their items in two steps, on two tabs. The first tab lists
' approved, unclosed documents for the current transaction and object, and hides those dated after
' MODate. The checked rows are saved as a selected list keyed by SessionID. The second tab loads
' the items for that session, and the checked items are saved to an item list under the same
' SessionID before the form closes with OK. Print bar buttons move between the tabs, so Listed
' always runs before ItemLoad.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.AP

Public Class MM_frmMaterialGMF
    ''' <summary>
    ''' Generated once per form instance; it is the shared key for the selected list, the item list
    ''' and List.Item_Get.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    Public Property StageID As String
    Public Property MRowID As String
    Public Property MODate As Date
    Private Property List As New MM_clsMaterialGet

    ''' <summary>
    ''' Check-box row selection on both grids makes GetSelectedRows return the checked rows that
    ''' Listed, ItemSaved and BefSave read.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oGrid As New JS_GridLayout
        With oGrid
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim oItem As New JS_GridLayout
        With oItem
            .GridID = "MF2ME"
            .GridView = dgvItem
            .GridLayout()
        End With

        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub FindBarLoad()
        '-- Find
        Dim oFind1 As New Libs.JS_Find
        With oFind1
            .DataField = "BranchID" : .DataFunc = "Like" : .DataValue = JS_BranchID
        End With

        Dim oFind2 As New Libs.JS_Find
        With oFind2
            .DataField = "StageID" : .DataFunc = "Like" : .DataValue = StageID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oFind1)
            .FindDefaultAdd(oFind2)
            '-- Where Default in Except
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            .Except += " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .Except += " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            ' FindLoad must come before Find so the defaults and Except are in place for the first
            ' search.
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(_Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' The date limit is a grid filter applied after binding, so rows with OrderDate later than
        ' MODate are still loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", MODate)
    End Sub
    Private Sub TabPage(iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                With JS_PrintBar1
                    .PrintEnable = False
                    .GridEnable = True
                    .PivotEnable = False
                End With
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                With JS_PrintBar1
                    .PrintEnable = True
                    .GridEnable = False
                    .PivotEnable = True
                End With
        End Select
    End Sub
    ''' <summary>
    ''' The old selection for this session and menu is deleted first, so clicking the grid button
    ''' again replaces the list instead of appending to it.
    ''' </summary>
    Private Function Listed() As Boolean
        '-- Xóa chi tiết
        Dim _List As New AP.CZ_clsSelectedList
        With _List
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
        End With
        '-- Lưu chi tiết
        Dim oRow As DataRow
        For i = 0 To dgvList.GetSelectedRows.Count - 1
            ' GetSelectedRows gives view row handles, and GetDataRow maps each one to its
            ' underlying DataRow.
            oRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            With _List
                .MRowID = oRow("MRowID")
                .DataAdd()
            End With
        Next i
        Listed = _List.DataSave
    End Function
    Private Function ItemSaved() As Boolean

        '-- Xóa chi tiết
        Dim _List As New CZ_clsItemList
        With _List
            .SessionID = SessionID
            .DataDel()
        End With

        '-- Lưu chi tiết
        For i As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
            Dim oRow As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
            Dim dvRow As DataRow = _List.DataAdd
            With dvRow
                .Item("SOMRowID") = oRow.Item("SOMRowID")
                .Item("MPMRowID") = oRow.Item("MPMRowID")
                .Item("MOMRowID") = oRow.Item("MOMRowID")
                .Item("SODRowID") = oRow.Item("SODRowID")
                ' The source and target column names differ here: ViewF3ID goes to ViewW3ID and
                ' ViewM3ID goes to ViewI3ID.
                .Item("ViewW3ID") = oRow.Item("ViewF3ID")
                .Item("ViewI3ID") = oRow.Item("ViewM3ID")
                .Item("AbcID") = oRow.Item("AbcID")
                .Item("LotID") = oRow.Item("LotID")
            End With
            ' This is overwritten on every pass, so it ends with the MOID of the last checked row.
            ' For example, rows with MOID A then B leave B.
            MenuAllow.EntryID = oRow("MOID")
        Next i
        ItemSaved = _List.DataSave
    End Function
    ''' <summary>
    ''' Returns False and shows a message when nothing is checked. Tab 1 checks the document grid,
    ''' and any other value checks the item grid.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        Else
            If dgvItem.GetSelectedRows.Count <= 0 Then JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        ' The dialog only returns OK after at least one item is checked and the item list saves
        ' successfully.
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' List's debt flag, transactions and row ID are set before FindBarLoad starts the first
        ' search.
        ShowFull()
        List.IsDebt = True
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        List.MRowID = MRowID
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' The sender is read late-bound by its button name. btnGrid moves to the item tab only if
        ' the selection check and the save both succeed.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
End Class
