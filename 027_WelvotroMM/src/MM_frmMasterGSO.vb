' Two-step picker that first lists documents and then the lines of the ones ticked. Load lays out
' both grids on TransID1 and runs the find bar; page 1 shows the found documents with those dated
' after SODate hidden. The grid button saves the ticked documents under SessionID and loads their
' lines through MM_clsMasterGet for page 2. The pivot button acts as OK, copying the ticked lines
' column by column into CZ_clsItemList and closing with DialogResult OK. Option Compare Text makes
' tests such as TransID1 = "SM" ignore case.
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' Picks sales orders (TransID1 "SO") or sales plans ("SM") and their lines for a master plan:
''' page 1 lists the documents, page 2 their lines. OK leaves the chosen lines in CZ_clsItemList
''' under SessionID and the last document number in MenuAllow.EntryID.
''' </summary>
Public Class MM_frmMasterGSO
    ''' <summary>
    ''' A fresh ID for each form instance; it links the saved documents, the loaded lines and the
    ''' saved result, and the caller reads the result with it.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String = "SO"
    ''' <summary>
    ''' MaxValue leaves DataFind's date filter hiding nothing.
    ''' </summary>
    Public Property SODate As Date = Date.MaxValue
    Private Property List As New MM_clsMasterGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' Layouts are keyed on TransID1, so orders and plans each get their own grids; for
            ' "SO" the line grid is "SO2MP".
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransID1 & "2MP"
            .GridView = dgvItem
            .GridLayout()
        End With
        ' Checkbox row selection makes GetSelectedRows return the ticked rows.
        For Each v As JS_GridView In {dgvList, dgvItem}
            v.OptionsSelection.MultiSelect = True
            v.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            v.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Next
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsLockNoneFind = False
            ' The default criterion limits the list to the user's current branch.
            .FindDefaultAdd(New JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = JS_Common.JS_BranchID})
            ' Approved, open documents only: SM_spOrder_Find names its rows S, SM_spMaster_Find M.
            .Except = If(TransID1 = "SM", "((M.iApp>=3) AND (M.iClosed=0))", "((S.iApp>=3) AND (S.iClosed=0))")
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' Documents dated after the plan are loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(If(TransID1 = "SM", "[MasterDate] <= ?", "[OrderDate] <= ?"), SODate)
    End Sub

    Private Sub TabPage(ByVal iTab As Byte)
        ' Page 1 enables only the grid button, page 2 only print and pivot, which is how print
        ' works as Back and pivot as OK.
        page1.PageVisible = (iTab = 1)
        page2.PageVisible = (iTab = 2)
        JS_PrintBar1.PrintEnable = (iTab = 2)
        JS_PrintBar1.GridEnable = (iTab = 1)
        JS_PrintBar1.PivotEnable = (iTab = 2)
    End Sub

    ''' <summary>
    ''' DataDel first clears this session's earlier selection for TransID1, so going back and
    ''' ticking again does not pile up documents. A False from DataSave keeps the form on page 1.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim Sel As New AP.CZ_clsSelectedList
        With Sel
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
        End With
        For Each i As Integer In dgvList.GetSelectedRows
            Sel.MRowID = dgvList.GetDataRow(i).Item("MRowID")
            Sel.DataAdd()
        Next
        Return Sel.DataSave()
    End Function

    ''' <summary>
    ''' Clears the session's line list, then adds one row per ticked line and copies each column the
    ''' source line also has. SessionID is never copied, and DBNull values are skipped, so those
    ''' columns keep what DataAdd gave them.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim ItemList As New AP.CZ_clsItemList
        With ItemList
            .SessionID = SessionID
            .DataDel()
        End With
        For Each i As Integer In dgvItem.GetSelectedRows
            Dim Row As DataRow = dgvItem.GetDataRow(i)
            Dim DtR = ItemList.DataAdd()
            For Each c As DataColumn In DtR.Table.Columns
                If c.ColumnName = "SessionID" OrElse Not Row.Table.Columns.Contains(c.ColumnName) Then Continue For
                If Not IsDBNull(Row.Item(c.ColumnName)) Then DtR.Item(c) = Row.Item(c.ColumnName)
            Next
            ' Overwritten for each line, so it ends with the number of the last ticked line in
            ' selection order; a null gives an empty string.
            MenuAllow.EntryID = JS_Funs.JS_IsNull(Row.Item(If(TransID1 = "SM", "MasterID", "SOID")), "")
        Next
        Return ItemList.DataSave()
    End Function

    ''' <summary>
    ''' iTab 1 checks the document grid and 2 the line grid; the message is cleared before each
    ''' check.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If If(iTab = 1, dgvList, dgvItem).GetSelectedRows.Count > 0 Then Return True
        JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
        Return False
    End Function

    Private Sub ItemLoad()
        ' SessionID must be set before Item_Get so it reads the documents Listed just saved.
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        ' Copied before Grid and FindBarLoad; subclasses such as MM_frmMasterGSM set TransID1 in
        ' their constructor, so it is already in place here.
        List.TransID1 = TransID1
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' Print-bar buttons other than these two do nothing here.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    ''' <summary>
    ''' Needs at least one ticked line and a successful ItemSaved; on either failure the form stays
    ''' open.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        DialogResult = DialogResult.OK
    End Sub
End Class
