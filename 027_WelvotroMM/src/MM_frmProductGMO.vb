' Two-step picker of product lines for a production receipt, taken from orders or requisitions
' depending on TransID1. The caller sets TransID1, ObjectID, StageID, IsWrap, MRowID, TransID2 and
' MODate before showing the form. Load passes several of these to MM_clsProductGet and builds the
' find bar's fixed conditions from them. The grid button saves the ticked documents under
' SessionID and loads their lines for page 2. The pivot button acts as OK and copies the ticked
' lines into CZ_clsItemList, filling ViewI3ID and EntryID from whichever key columns the lines
' carry. Option Compare Text makes the TransID1 tests ignore case.
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' Picks the finished-product lines of open orders (TransID1 "MO"/"OO") or of requisitions ("IR"/"IS")
''' for a production receipt: page 1 lists the documents, page 2 their lines. OK leaves the chosen
''' lines in CZ_clsItemList under SessionID and the last line's document number in MenuAllow.EntryID.
''' </summary>
Public Class MM_frmProductGMO
    ''' <summary>
    ''' New for every instance; it links the saved documents, the loaded lines and the result the
    ''' caller reads.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    ''' <summary>
    ''' "%" is the Like wildcard, so by default every stage matches.
    ''' </summary>
    Public Property StageID As String = "%"
    Public Property IsWrap As Boolean
    Public Property MRowID As String
    ''' <summary>
    ''' MaxValue leaves DataFind's date filter hiding nothing.
    ''' </summary>
    Public Property MODate As Date = Date.MaxValue
    Private Property List As New MM_clsProductGet

    ''' <summary>The list's date column: orders carry OrderDate, requisitions DocumentDate.</summary>
    Private ReadOnly Property DateField As String
        Get
            ' Any other TransID1, such as "MO" or "OO", uses OrderDate.
            Return If(TransID1 = "IR" OrElse TransID1 = "IS", "DocumentDate", "OrderDate")
        End Get
    End Property

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' For TransID1 "MO" this loads the line layout "MO2MF".
            .GridID = TransID1 & "2MF"
            .GridView = dgvItem
            .GridLayout()
        End With
        For Each v As JS_GridView In {dgvList, dgvItem}
            v.OptionsSelection.MultiSelect = True
            v.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            v.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Next
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(New JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = JS_Common.JS_BranchID})
            ' Only orders get the stage criterion and the partner and packing-kind conditions.
            ' Single quotes in each value are doubled, so ab'c is written as 'ab''c', and IsWrap
            ' is written as 1 or 0.
            If TransID1 = "MO" OrElse TransID1 = "OO" Then
                .FindDefaultAdd(New JS_Find With {.DataField = "StageID", .DataFunc = "Like", .DataValue = StageID})
                ' Approved, open orders of this transaction and partner, of the same packing kind.
                .Except = "((M.iApp>=3) AND (M.iClosed=0)" &
                          " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')" &
                          " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "')" &
                          " AND (M.IsWrap=" & If(IsWrap, 1, 0) & "))"
            Else
                ' Requisitions are limited only by approval and transaction; ObjectID, StageID and
                ' IsWrap are not applied.
                .Except = "((R.iApp>=3) AND (R.TransID='" & Replace(TransID1, "'", "''") & "'))"
            End If
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        ' Documents dated after the receipt are loaded but hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[" & DateField & "] <= ?", MODate)
    End Sub

    Private Sub TabPage(ByVal iTab As Byte)
        page1.PageVisible = (iTab = 1)
        page2.PageVisible = (iTab = 2)
        JS_PrintBar1.PrintEnable = (iTab = 2)
        JS_PrintBar1.GridEnable = (iTab = 1)
        JS_PrintBar1.PivotEnable = (iTab = 2)
    End Sub

    ''' <summary>
    ''' DataDel drops this session's earlier selection for TransID1 first; a False from DataSave
    ''' keeps the form on page 1.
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
    ''' Clears the session's list first, so earlier picks under the same SessionID are dropped;
    ''' DBNull values are skipped, leaving those columns as DataAdd made them.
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
            ' The line's own columns go to the same-named columns of the session list.
            For Each c As DataColumn In DtR.Table.Columns
                If c.ColumnName = "SessionID" OrElse Not Row.Table.Columns.Contains(c.ColumnName) Then Continue For
                If Not IsDBNull(Row.Item(c.ColumnName)) Then DtR.Item(c) = Row.Item(c.ColumnName)
            Next
            ' The product line's key goes to ViewI3ID, as MM_frmMaterialCMO stores it; a requisition's line keys its item (ViewM3ID).
            If Row.Table.Columns.Contains("ViewF3ID") Then DtR.Item("ViewI3ID") = Row.Item(If(Row.Table.Columns.Contains("ViewM3ID"), "ViewM3ID", "ViewF3ID"))
            ' Prefers RSID, then MOID, then DocumentID, whichever the line has. It is overwritten
            ' for each line, so the last ticked line wins, and a null gives an empty string.
            MenuAllow.EntryID = JS_Funs.JS_IsNull(Row.Item(If(Row.Table.Columns.Contains("RSID"), "RSID", If(Row.Table.Columns.Contains("MOID"), "MOID", "DocumentID"))), "")
        Next
        Return ItemList.DataSave()
    End Function

    ''' <summary>
    ''' iTab 1 checks the document grid and 2 the line grid; the old message is cleared first.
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
        ' These are copied before FindBarLoad builds its conditions and runs Find. Subclasses such
        ' as MM_frmProductGIR set TransID1 in their constructor, which runs before Load.
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        List.MRowID = MRowID
        List.IsWrap = IsWrap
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
