' A three-step picking dialog. The user checks rows in the first grid, which are saved as a
' selected list under this form's session. Product rows are then loaded for that session and the
' checked ones are saved as an item list. Material rows are then loaded, and the checked ones
' replace that item list before the dialog closes with OK. The print bar's buttons drive every
' step, and each step checks that something is selected, saves, and only then shows the next tab.
' The first-tab search is bounded by the find bar's fixed filter and by MODate.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Public Class MM_frmMaterialCMO
    Inherits JS_Form

    ''' <summary>
    ''' Created once per form instance and passed to every save and load, so the product and
    ''' material steps work on the rows this same dialog saved earlier.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    Public Property StageID As String
    Public Property MRowID As String
    ''' <summary>
    ''' Upper bound for the OrderDate filter that DataFind applies to the first grid.
    ''' </summary>
    Public Property MODate As Date

    ''' <summary>
    ''' One loader shared by all steps; Me_Load gives it the transaction and row IDs before any
    ''' search or load uses it.
    ''' </summary>
    Private Property List As New MM_clsMaterialGet

    '---------------------------------------------------------------
    Private Sub Grid()
        ' Each grid gets a stored layout from JS_GridLayout keyed by an ID; the first grid is
        ' keyed by TransID1, the other two by fixed IDs.
        dgcList.Dock = DockStyle.Fill
        Dim l1 As New JS_GridLayout
        With l1
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            ' Checkbox multi-select matters because BefSave, Listed, ProductSaved and
            ' MaterialSaved all read GetSelectedRows.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        dgcProduct.Dock = DockStyle.Fill
        Dim l2 As New JS_GridLayout
        With l2
            .GridID = "MO4ME1"
            .GridView = dgvProduct
            .GridLayout()
        End With
        With dgvProduct
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        dgcItem.Dock = DockStyle.Fill
        Dim l3 As New JS_GridLayout
        With l3
            .GridID = "MO4ME2"
            .GridView = dgvMaterial
            .GridLayout()
        End With
        With dgvMaterial
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim f1 As New JS_Find
        Dim f2 As New JS_Find
        With f1
            ' The default conditions limit the search to the current branch and to the StageID
            ' passed in.
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With f2
            .DataField = "StageID"
            .DataFunc = "Like"
            .DataValue = StageID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(f1)
            .FindDefaultAdd(f2)

            ' Fixed condition: approval level of at least 3, not closed, and matching TransID1 and
            ' ObjectID; the opening "((" is closed by the "))" on the last line. Single quotes are
            ' doubled so a value such as A'B becomes 'A''B' inside the SQL literal.
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            .Except += " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .Except += " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"

            ' FindLoad is given TransID1 after the defaults and exception are set, and Find runs
            ' immediately so the first tab is filled on open.
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    '---------------------------------------------------------------
    Private Sub DataFind(ByVal _Where As String)
        ' The date limit is a grid filter applied after loading, so rows dated after MODate stay
        ' in the data but are hidden; as hidden rows they cannot be checked and so never reach
        ' Listed. The parameterised criteria passes the date as a value, not as formatted text.
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse( _
           "[OrderDate] <= ?", New Object() {MODate})
    End Sub
    Private Sub TabPage(ByVal iTab As Byte)
        ' Shows exactly one page and sets which print-bar buttons work: tab 1 only allows Grid
        ' (next), tab 2 allows Print (back) and Grid, tab 3 allows Print and Pivot (finish).
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                page3.PageVisible = False
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                page3.PageVisible = False
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 3
                page1.PageVisible = False
                page2.PageVisible = False
                page3.PageVisible = True
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub
    Private Function Listed() As Boolean
        ' Clears this session's earlier selection for the menu, adds one entry per checked MRowID,
        ' and returns DataSave's result; a False return stops the move to the product tab.
        Dim c As New CZ_clsSelectedList
        With c
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            Dim i As Integer, r As DataRow
            For i = 0 To dgvList.GetSelectedRows.Count - 1
                r = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = CStr(r("MRowID"))
                .DataAdd()
            Next i
            Return .DataSave()

        End With
    End Function
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        ' The message is cleared first so a warning from an earlier failed step does not linger
        ' after a valid selection.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        ElseIf iTab = 2 Then
            If dgvProduct.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."

                Return False
            End If
        ElseIf iTab = 3 Then
            If dgvMaterial.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub ProductLoad()
        ' Product_Get runs with the same SessionID that Listed saved under.
        With List
            .SessionID = SessionID
            .Product_Get()
            dgcProduct.DataSource = .ProductData
        End With
    End Sub
    Private Function ProductSaved() As Boolean
        ' Replaces this session's item list with the checked product rows. Source ViewF3ID is
        ' stored as ViewI3ID, and QtyUM1MO as QtyUM2.
        Dim c As New CZ_clsItemList
        With c
            .SessionID = SessionID
            .DataDel()
            Dim i As Integer
            For i = 0 To dgvProduct.GetSelectedRows.Count - 1
                Dim r As DataRow = dgvProduct.GetDataRow(dgvProduct.GetSelectedRows(i))
                With .DataAdd
                    .Item("SOMRowID") = r("SOMRowID")
                    .Item("MPMRowID") = r("MPMRowID")
                    .Item("MOMRowID") = r("MOMRowID")
                    .Item("SODRowID") = r("SODRowID")
                    .Item("ViewI3ID") = r("ViewF3ID")
                    .Item("QtyUM1") = r("QtyUM1")
                    .Item("QtyUM2") = r("QtyUM1MO")
                End With
                ' EntryID is overwritten on each pass, so after the loop it holds the MOID of the
                ' last checked row.
                MenuAllow.EntryID = CStr(r("MOID"))
            Next i
            Return .DataSave()
        End With
    End Function
    Private Sub dgvProduct_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvProduct.CustomDrawCell
        ' Negative row handles and a missing column are skipped, so only data cells are coloured.
        If e.Column Is Nothing OrElse e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUM1RM"
                With e.Appearance
                    .BackColor = Color.Tomato
                    .BackColor2 = Color.Tomato
                End With
            Case "QtyUM1"
                With e.Appearance
                    .BackColor = Color.Teal
                    .BackColor2 = Color.Teal
                End With
        End Select
    End Sub
    '---------------------------------------------------------------
    Private Sub MaterialLoad()
        With List
            ' Material_Get runs with the same SessionID the product step saved under.
            .SessionID = SessionID
            .Material_Get()
            dgcItem.DataSource = .ItemData
        End With
    End Sub
    Private Function MaterialSaved() As Boolean
        ' Clears the same session item list the product step filled and rewrites it with the
        ' checked material rows. Source ViewM3ID is stored as ViewI3ID, and ViewF3ID is kept under
        ' its own name.
        Dim c As New CZ_clsItemList
        With c
            .SessionID = SessionID
            .DataDel()

            Dim i As Integer
            For i = 0 To dgvMaterial.GetSelectedRows.Count - 1
                Dim r As DataRow = dgvMaterial.GetDataRow(dgvMaterial.GetSelectedRows(i))
                With .DataAdd
                    .Item("SOMRowID") = r("SOMRowID")
                    .Item("MPMRowID") = r("MPMRowID")
                    .Item("MOMRowID") = r("MOMRowID")
                    .Item("SODRowID") = r("SODRowID")
                    .Item("ViewF3ID") = r("ViewF3ID")
                    .Item("ViewI3ID") = r("ViewM3ID")
                    .Item("AbcID") = r("AbcID")
                    .Item("LotID") = r("LotID")
                    .Item("QtyUM1") = r("QtyUM1")
                End With
                ' As in the product step, EntryID ends as the MOID of the last checked material
                ' row.
                MenuAllow.EntryID = CStr(r("MOID"))
            Next i
            Return .DataSave()
        End With
    End Function
    Private Sub MaterialSelected()
        ' The dialog returns OK only after a non-empty selection has been saved successfully; on
        ' any failure it stays open.
        If BefSave(3) = False Then Exit Sub
        If MaterialSaved() = False Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
    Private Sub dgvMaterial_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvMaterial.CustomDrawCell
        If e.Column Is Nothing OrElse e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "QtyUM1OR"
                With e.Appearance
                    .BackColor = Color.Tomato
                    .BackColor2 = Color.Tomato
                End With
            Case "QtyUM1"
                With e.Appearance
                    .BackColor = Color.Teal
                    .BackColor2 = Color.Teal
                End With
        End Select
    End Sub
    '---------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The IDs are copied into List before Grid and FindBarLoad, because FindBarLoad already
        ' runs the first search.
        ShowFull()
        With List
            .TransID1 = TransID1
            .TransID2 = TransID2
            .MRowID = MRowID
        End With
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' sender.Name is resolved at run time. btnPrint acts as back: from page index 1 (products)
        ' it returns to tab 1, and from the material page it returns to tab 2.
        Select Case sender.Name
            Case "btnPrint"
                If XtraTabControl1.SelectedTabPageIndex = 1 Then
                    TabPage(1)
                Else
                    TabPage(2)
                End If
            Case "btnGrid"
                ' btnGrid acts as next: from the list page it saves the selection and loads
                ' products; otherwise it saves products and loads materials.
                If XtraTabControl1.SelectedTabPageIndex = 0 Then
                    If BefSave(1) = False Then Exit Sub
                    If Listed() = False Then Exit Sub
                    TabPage(2)
                    ProductLoad()
                Else
                    If BefSave(2) = False Then Exit Sub
                    If ProductSaved() = False Then Exit Sub
                    TabPage(3)
                    MaterialLoad()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The Pivot button is enabled only on tab 3 and finishes the dialog with the checked
    ''' materials.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        MaterialSelected()
    End Sub


End Class
