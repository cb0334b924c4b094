' A two-step selection dialog: the user filters and checkbox-selects order rows in a list grid,
' then checks item rows in a banded grid loaded from that selection. Load lays out both grids,
' seeds the find bar with the user's branch and opens page 1. The find bar's FindClick fills the
' list; the print bar's grid button saves the chosen rows under SessionID, switches to page 2 and
' loads the items. Its pivot button saves the checked items under the same SessionID and closes
' with OK, so Listed must succeed before ItemLoad is useful.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class PM_frmCompareGOR
    ''' <summary>
    ''' Generated once per form instance; both saved lists and PM_spCompareItem_GOR are keyed by it.
    ''' </summary>
    Property SessionID As String = JS_Funs.JS_NewID()
    ''' <summary>
    ''' Upper bound for RequireDate in the list filter, so the caller sets it before the form loads.
    ''' </summary>
    Property ORDate As Date
    Private Property ListData As DataTable = New DataTable
    Private Property ListBind As BindingSource = New BindingSource
    Private Property ItemData As DataTable

#Region "   LOAD"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim Grid As JS_GridLayout = New JS_GridLayout
        With Grid
            .GridID = "OR"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim Band As JS_BandLayout = New JS_BandLayout
        With Band
            .GridID = "OR2PC"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim Fin As JS_Find = New JS_Find
        With Fin
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(Fin)
            ' The default find limits rows to the current branch; the lock is lifted while it is
            ' added and restored before FindLoad and the first Find.
            .Except = "(M.TransID='OR')"
            .IsLockNoneFind = True
            .FindLoad("OR")
            .Find()
        End With
    End Sub
#End Region

#Region "   CALL DATA"
    Private Sub DataFind(ByVal where As String)
        Dim SV As JS_SqlSvr = JS_SVR
        With SV
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spRequire_Find"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "OR")
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
        dgcList.DataSource = ListBind
        ' The date filter runs in the grid after binding, so rows with a later RequireDate stay in
        ' ListData but are hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[RequireDate] <= ?", ORDate)
    End Sub
#End Region

#Region "   FUNCTION"
    ''' <summary>
    ''' Tab 1 enables only the grid button (go forward); tab 2 enables print (go back) and pivot
    ''' (confirm).
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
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
    Private Function Listed() As Boolean
        Dim Cls As CZ_clsSelectedList = New CZ_clsSelectedList
        With Cls
            .SessionID = SessionID
            .MenuID = "OR"
            ' Clears this session's earlier rows for menu "OR" so repeating step 1 replaces the
            ' selection rather than adding to it.
            .DataDel()

            Dim drw As DataRow
            For i = 0 To dgvList.GetSelectedRows.Count - 1
                ' GetSelectedRows gives row handles, which are mapped back to DataRows to read
                ' MRowID.
                drw = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = drw("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim Cls As CZ_clsItemList = New CZ_clsItemList
        With Cls
            .SessionID = SessionID
            ' Clears previously saved items for this session before re-adding the current checks.
            .DataDel()
            Dim drw As DataRow
            For Each drwSelected In dgbItem.CheckSelection.SelectedRows
                drw = .DataAdd()
                With drw
                    .Item("dRowID") = drwSelected.Item("PRDRowID")
                End With
                ' Overwritten on each pass, so it ends holding the PRID of the last checked row.
                MenuAllow.EntryID = drwSelected.Item("PRID")
            Next
            Return .DataSave()
        End With
    End Function
    ''' <summary>
    ''' Tab 1 checks the list grid's selection and any other value checks the item grid's
    ''' checkboxes; the message is reset first so a passing check leaves it empty.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If Not dgvList.GetSelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not dgbItem.CheckSelection.SelectedCount > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
#End Region

#Region "   ITEM"
    Private Sub ItemLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "PM_spCompareItem_GOR"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)

            ItemData = .ReturnDataTable()
        End With
        dgcItem.DataSource = ItemData
        ' Only items whose QtyUM1RM is above zero are shown, e.g. a row with 0 is hidden.
        dgbItem.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[QtyUM1RM] > 0")
    End Sub
#End Region

#Region "   PROGRESS"
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub

        ' Setting DialogResult closes the modal form and reports OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "   CONTROL"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowFull()
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Dispatch is on the clicked button's name: btnPrint returns to the list, and btnGrid
        ' validates, saves the selection, then shows and loads the items.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub

                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
#End Region

End Class
