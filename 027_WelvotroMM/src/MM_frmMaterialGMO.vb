' A two-step picker dialog. The find bar first fills the header grid with approved, unclosed
' orders or requisitions, filtered by branch, transaction, object and (for orders) stage, and a
' grid filter hides rows dated after MODate. Pressing the grid button saves the checked header
' MRowIDs under SessionID, switches to the second page and loads their item lines for that
' session. Pressing pivot saves the checked item lines under the same SessionID and closes the
' dialog with OK. Listed must therefore run before ItemLoad, and both before ItemSaved.
Option Compare Text
Imports Welvotro.Libs

Public Class MM_frmMaterialGMO

#Region "Property, Contructor"
    ''' <summary>
    ''' Generated once per form instance. Every server-side list is keyed by it, so Item_Get reads
    ''' back exactly what Listed saved.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    Public Property StageID As String
    Public Property MRowID As String
    Public Property MODate As Date
    ''' <summary>
    ''' Shared by DataFind (header rows) and ItemLoad (item lines). Me_Load copies TransID1,
    ''' TransID2 and MRowID into it before either runs.
    ''' </summary>
    Private Property List As New MM_clsMaterialGet
    ''' <summary>TransID1 "IS"/"IR" picks requisitions (MM_frmMaterialGIS/GIR): no stage, dated by DocumentDate, numbered by RSID.</summary>
    Private ReadOnly Property IsRequire As Boolean
        Get
            ' Option Compare Text makes this comparison case-insensitive, so "is" also counts.
            Return TransID1 = "IS" OrElse TransID1 = "IR"
        End Get
    End Property
#End Region

#Region "Create"
    Private Sub Grid()
        ' Mapping
        dgcList.Dock = DockStyle.Fill
        Dim MapList As New JS_GridLayout
        With MapList
            ' The header layout is keyed by TransID1, so orders and requisitions each get their
            ' own columns. The item grid always uses "MO2ME".
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            ' With checkbox row selection, GetSelectedRows returns the checked rows that Listed
            ' and BefSave read.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim MapItem As New JS_GridLayout
        With MapItem
            .GridID = "MO2ME"
            .GridView = dgvItem
            .GridLayout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

#End Region

#Region "Find"
    Private Sub FindBarLoad()
        Dim FWhere As New JS_Find
        With FWhere
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With
        Dim FMRowID As New JS_Find ' Cấp bậc. Không cho tìm xuống quá cấp
        With FMRowID
            .DataField = "StageID"
            .DataFunc = "Like"
            .DataValue = StageID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FWhere)
            ' Requisitions have no stage, so the stage restriction applies only to orders.
            If Not IsRequire Then .FindDefaultAdd(FMRowID)

            ' Approval level of at least 3 and not closed. Single quotes are doubled so the values
            ' stay inside their SQL literals, e.g. O'K becomes 'O''K'.
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            .Except = .Except & " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .Except = .Except & " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            ' Requisitions come from IM_spRequire_Find, whose rows go by the alias R.
            If IsRequire Then .Except = .Except.Replace("(M.", "(R.")

            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        With dgvList
            ' This filter runs in the grid on already loaded rows, so rows dated after MODate are
            ' hidden rather than left unloaded.
            .ActiveFilterCriteria = DevExpress.Data.Filtering.
                    CriteriaOperator.Parse(If(IsRequire, "[DocumentDate] <= ?", "[OrderDate] <= ?"),
                                       MODate)
        End With

    End Sub
#End Region

#Region "Tab"
    ''' <summary>
    ''' Only 1 and 2 are handled. Any other value, including 0, leaves the pages and the print bar
    ''' unchanged.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        ' iTab=0: All; iTab=1: Page1; iTab=2: Page2
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                ' Page 1 enables only the grid button, which moves forward. Page 2 enables pivot,
                ' which commits.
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

#End Region

#Region "Listed"
    Private Function Listed() As Boolean
        ' This local List shadows the form's List property and holds only the selected header
        ' rows.
        Dim List As New AP.CZ_clsSelectedList
        With List
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clears earlier rows for this session and menu, so pressing the grid button again
            ' replaces the old selection instead of adding to it.
            .DataDel()
        End With
        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            ' GetSelectedRows gives view row handles, which GetDataRow maps to the bound DataRow.
            Dim Row As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            With List
                .MRowID = Row.Item("MRowID")
                .DataAdd()
            End With
        Next
        ' A False result keeps the dialog on page 1.
        Return List.DataSave()
    End Function
#End Region

#Region "ItemSaved"
    Private Function ItemSaved() As Boolean
        ' GridView dgvItem
        Dim ItemList As New AP.CZ_clsItemList
        With ItemList
            .SessionID = SessionID
            ' Clears earlier item rows for this session before the current selection is written.
            .DataDel()
        End With
        For i As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
            Dim Row As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
            ' Columns are copied one to one except ViewF3ID to ViewW3ID and ViewM3ID to ViewI3ID.
            Dim DtR = ItemList.DataAdd()
            With DtR
                .Item("SOMRowID") = Row.Item("SOMRowID")
                .Item("MPMRowID") = Row.Item("MPMRowID")
                .Item("MOMRowID") = Row.Item("MOMRowID")
                .Item("SODRowID") = Row.Item("SODRowID")
                .Item("ViewW3ID") = Row.Item("ViewF3ID")
                .Item("ViewI3ID") = Row.Item("ViewM3ID")
                .Item("AbcID") = Row.Item("AbcID")
                .Item("LotID") = Row.Item("LotID")
            End With

            ' Overwritten on each pass, so it ends holding the last checked row's RSID
            ' (requisitions) or MOID (orders).
            MenuAllow.EntryID = Row.Item(If(IsRequire, "RSID", "MOID"))
        Next
        Return ItemList.DataSave()
    End Function
#End Region

#Region "BefSave"
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        ' Cleared first so an old warning does not linger once the check passes.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            ' iTab 1 checks the header grid; any other value checks the item grid.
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

#End Region

#Region "ItemLoad"
    Private Sub ItemLoad()
        List.SessionID = SessionID
        ' Reads by SessionID the header rows that Listed saved.
        List.Item_Get() ' PP_MO -> ME
        dgcItem.DataSource = List.ItemData
    End Sub

#End Region

#Region "Selected"
    Private Sub Selected()
        ' Validate, then save, then OK. If either step fails, the dialog stays open.
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        ' The caller's properties must be set before the form loads, because they are copied here
        ' only once.
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        List.MRowID = MRowID
        ' Grid runs before FindBarLoad so that the grids have their layouts before FindBarLoad's
        ' initial Find.
        Grid()
        FindBarLoad()
        TabPage(1)

    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' Name is read late-bound from the button that raised the event.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid" 'Tab Items. Sau đó nhấn vào IconGrid trên IconBar để đến Tab MaterialTranD
                ' The tab switches only if at least one header row is checked and the selection
                ' saves.
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

#End Region

End Class
