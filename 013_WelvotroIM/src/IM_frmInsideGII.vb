' A two-step picker dialog. First the user filters and checks header rows on the first page; then
' the checked rows are saved under SessionID, and their line items are loaded into the banded grid
' on the second page. Finally the user checks items, which are saved under the same SessionID, and
' the dialog closes with OK. Each step depends on the one before: the header selection must be
' saved before ItemLoad reads items back, and quantity edits on the second page are recalculated
' through Calc.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Public Class IM_frmInsideGII : Inherits Libs.JS_Form
#Region "Variables Form"
    ''' <summary>
    ''' Generated once per form instance. Listed, ItemLoad and ItemSaved all key their data by this
    ''' value, so it must stay unchanged between the steps.
    ''' </summary>
    Public Property SessionID() As String = Libs.JS_Funs.JS_NewID()
    Public Property ObjectID As String
    Public Property IIDate As Date
    ''' <summary>
    ''' Passed to List on load and used as the MenuID for the saved header selection.
    ''' </summary>
    Private Property TransID1() As String = "II"
    Private Property TransID2() As String = "IE"
    Private Property List As New IM_clsInsideGet
    Private Property Calc As New AP.AP_QtyCalc
#End Region
#Region "VoucherMove"
    ''' <summary>
    ''' The master grid uses checkbox multi-select, so GetSelectedRows in Listed returns the checked
    ''' rows. The item grid uses a custom selection column moved to the first position, and BefSave
    ''' and ItemSaved read it through CheckSelection.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        'Master
        Dim ListLayout As New Libs.JS_GridLayout
        With ListLayout
            .GridID = "IIE"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
        'Sub
        dgcItem.Dock = DockStyle.Fill
        Dim ItemLayout As New Libs.JS_BandLayout
        With ItemLayout
            .GridID = "II2IE"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
        'Version
        Dim VerEdit As Libs.JS_ComboX = TryCast(dgbItem.Columns("VerID").ColumnEdit, Libs.JS_ComboX)
        Dim cmbPMVer As New CL.CL_cmbPMVer
        With cmbPMVer
            .ComboX = VerEdit
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' The branch and ObjectID defaults are added before FindLoad so the first search is already
    ''' narrowed to them.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim BranchFind As New Libs.JS_Find
        Dim ObjectFind As New Libs.JS_Find
        With BranchFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_BranchID
        End With
        With ObjectFind
            .DataField = "ObjectID"
            .DataFunc = "Like"
            .DataValue = ObjectID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(BranchFind)
            .FindDefaultAdd(ObjectFind)
            ' The parentheses opened here close on the next line, so both pieces must be edited
            ' together.
            .Except = "((G.iApp>=3) AND (G.iClosed=0)"
            .Except &= " AND (G.TransID='II'))"
            .FindLoad("IIE")
            .Find()
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The date filter runs on the grid view over rows already loaded. Rows dated before IIDate
        ' stay in List but are hidden; if IIDate was never set it is Date.MinValue, which hides
        ' nothing.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] >= ?", IIDate)
    End Sub
#End Region
#Region "Support Functions"
    ''' <summary>
    ''' Tab 1 enables only the Grid button (go forward). Tab 2 enables Print (go back) and Pivot
    ''' (confirm). Any other value changes nothing.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select iTab
            Case 1
                page1.PageVisible = True 'Chọn LC
                page2.PageVisible = False 'Chọn Mặt hàng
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
#Region "Listed"
    ''' <summary>
    ''' Clears earlier rows for this session and TransID1, adds one record per checked header row's
    ''' MRowID, and returns the DataSave result.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim sel As New AP.CZ_clsSelectedList
        With sel
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            Dim row As DataRow
            Dim n As Integer = dgvList.GetSelectedRows.Count - 1
            For i As Integer = 0 To n
                row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = row("MRowID")
                .DataAdd()
            Next
            Listed = .DataSave()
        End With
    End Function

#End Region
#Region "Item"
    ''' <summary>
    ''' Replaces the session's item list with one row per checked item, copying ViewF3ID into
    ''' ViewI3ID and VerID into AbcID. MenuAllow.EntryID is overwritten on each pass, so it ends
    ''' with the last checked row's IIID.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim Item As New AP.CZ_clsItemList
        With Item
            .SessionID = SessionID
            .DataDel()
            For Each row As DataRow In dgbItem.CheckSelection.SelectedRows()
                Dim r As DataRow = .DataAdd
                With r
                    .Item("mRowID") = row("MRowID")
                    .Item("ViewI3ID") = row("ViewF3ID")
                    .Item("AbcID") = row("VerID")
                End With
                MenuAllow.EntryID = row("IIID")
            Next
            ItemSaved = .DataSave()
        End With
    End Function
#End Region
    ''' <summary>
    ''' The message is cleared first so a stale warning does not remain. When nothing is checked,
    ''' Exit Function returns the default False.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Exit Function
            End If
        Else
            If dgbItem.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Exit Function
            End If
        End If

        Return True
    End Function
    'Item
    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
            dgcItem.DataSource = .ItemData
        End With
    End Sub
    ''' <summary>
    ''' The dialog closes with OK only when validation passes and the items are saved.
    ''' </summary>
    Private Sub Selected()
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region
#Region "Event Form"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowFull()
        ' List needs both transaction IDs before the find bar runs its first search.
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        Grid()
        FindBarLoad()
        TabPage(1)
        Calc.QtyUM3 = "QtyUM3"
    End Sub
    Private Sub dgvItem_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles dgbItem.CellValueChanged
        Select Case e.Column.Name
            Case "QtyUM1", "QtyUM2", "QtyUM3"
                ' This flag stops a nested change from starting a second calculation while CalcQty
                ' is still writing the row.
                If Calc.IsCalculating Then Exit Sub

                Dim row As DataRow = dgbItem.GetDataRow(e.RowHandle)
                Calc.IsCalculating = True

                Calc.CalcQty(row, e.Column.Name)

                Calc.IsCalculating = False
        End Select
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' The Grid button moves to the item page only after at least one row is checked and the
        ' selection has been saved.
        Select Case sender.Name
            Case "btnPrint" 'Chọn lại Main
                TabPage(1)
            Case "btnGrid" 'qua Sub
                If BefSave(1) = False Then Exit Sub
                If Listed() Then
                    TabPage(2)
                    ItemLoad()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The Pivot button acts as the final confirm on the item page.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
#End Region
End Class
