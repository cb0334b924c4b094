' A two-step picker dialog. Step one lists approved, unclosed records for the current branch,
' stage, TransID1 and ObjectID, limited to orders dated on or before MODate. Step two, reached by
' the print bar's grid action, shows the items for the chosen records. Choosing items saves them
' under SessionID and closes with DialogResult.OK, with IsAppend telling the caller whether the
' plain action or the append menu item was used. Option Compare Text makes the Select Case on
' sender.Name case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering
Imports Welvotro.SVR
Imports Welvotro.Libs

Public Class MM_frmMoveGMO

    ''' <summary>
    ''' Created once per form instance. Listed, ItemSaved and ItemLoad all pass this same value,
    ''' which links the records saved in step one to the items loaded in step two.
    ''' </summary>
    Public Property SessionID As String = Libs.JS_Funs.JS_NewID()
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property ObjectID As String
    Public Property StageID As String
    Public Property MRowID As String
    Public Property MODate As Date
    ''' <summary>
    ''' Set just before Selected runs: False for the pivot button and True for the mnuAppend menu
    ''' item, so the caller can read it after OK.
    ''' </summary>
    Public Property IsAppend As Boolean = False

    Private Property List As New MM_clsMoveGet


    ''' <summary>
    ''' Both grids use checkbox row selection, because the save steps read only GetSelectedRows. The
    ''' list grid's layout is keyed by TransID1, while the item grid always uses the fixed key
    ''' "MO2ME".
    ''' </summary>
    Private Sub Grid()
        '-Tab 1
        dgcList.Dock = DockStyle.Fill
        '-Layout
        With New JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        ''-Option
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        '-Tab 2
        dgcItem.Dock = DockStyle.Fill
        '-Layout
        With New JS_GridLayout
            .GridID = "MO2ME"
            .GridView = dgvItem
            .GridLayout()
        End With
        ''-Option
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With


    End Sub

    ' ---------------------------
    Private Sub FindBarLoad()
        Dim fsBranch As New JS_Find
        With fsBranch
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With
        '
        Dim fsStageID As New JS_Find
        With fsStageID
            .DataField = "StageID"
            .DataFunc = "Like"
            .DataValue = StageID
        End With
        ''
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(fsBranch)
            .FindDefaultAdd(fsStageID)
            ' Quotes are doubled so the values stay inside the SQL literals. With TransID1 "AB"
            ' and ObjectID "X1", the result is ((M.iApp>=3) AND (M.iClosed=0) AND (M.TransID='AB')
            ' AND (M.ObjectID='X1')), with the outer parentheses balanced by the last fragment.
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            .Except &= " AND (M.TransID='" & Replace(TransID1, "'", "''") & "')"
            .Except &= " AND (M.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad(TransID1)
            .Find()
        End With
        '
    End Sub

    ''' <summary>
    ''' After rebinding, the grid filter hides rows whose OrderDate is later than MODate. A reload
    ''' therefore never shows orders dated after the form's date.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        'Tab 1
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        'Filter
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[OrderDate] <= ?", MODate)
    End Sub
    ''' <summary>
    ''' Only one page is visible at a time. Page 1 enables the grid action that advances; page 2
    ''' enables print, which goes back, and pivot, which selects. Values other than 1 and 2 change
    ''' nothing.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                '
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                '
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    ''' <summary>
    ''' The result of DataSave decides whether ClickAft moves on to page 2. DataDel runs before any
    ''' row is added.
    ''' </summary>
    Private Function Listed() As Boolean
        With New AP.CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID1
            '
            .DataDel()
            Dim R As DataRow
            ' Each checked row contributes its MRowID, taken from the underlying DataRow rather
            ' than from the grid's displayed cells.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                R = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = R("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        With New AP.CZ_clsItemList
            .SessionID = SessionID
            '
            .DataDel()
            Dim R As DataRow
            For i As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
                R = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                With .DataAdd
                    .Item("SOMRowID") = R("SOMRowID")
                    .Item("MPMRowID") = R("MPMRowID")
                    .Item("MOMRowID") = R("MOMRowID")
                    .Item("SODRowID") = R("SODRowID")
                    ' The source columns ViewF3ID and ViewM3ID are stored under the different
                    ' names ViewW3ID and ViewI3ID.
                    .Item("ViewW3ID") = R("ViewF3ID")
                    .Item("ViewI3ID") = R("ViewM3ID")
                    .Item("AbcID") = R("AbcID")
                    .Item("LotID") = R("LotID")
                End With
                ' Overwritten on each pass, so after the loop it holds the MOID of the last
                ' selected row.
                MenuAllow.EntryID = R("MOID")
            Next
            Return .DataSave()
        End With
    End Function

    ''' <summary>
    ''' Sets an empty message first so a previous warning is cleared. The warning (you must choose
    ''' at least one row) is shown only when the grid for the given tab has no checked rows.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = "" : If iTab = 1 Then
            If dgvList.GetSelectedRows.Count > 0 Then Return True
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        Else
            If dgvItem.GetSelectedRows.Count > 0 Then Return True
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng." : Return False
        End If
        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .SessionID = SessionID

            .Item_Get() : dgcItem.DataSource = .ItemData
        End With
    End Sub

    ''' <summary>
    ''' Closes the dialog only when at least one item is checked and ItemSaved reports success.
    ''' Otherwise the form stays open.
    ''' </summary>
    Private Sub Selected()
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

    ' --------------------------------------------------------------------------------------

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowFull()

        ' These are assigned before FindBarLoad, which ends by calling Find.
        With List
            .TransID1 = TransID1
            .TransID2 = TransID2
            .MRowID = MRowID
        End With

        Grid()
        FindBarLoad()
        TabPage(1)
        '
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' The sequence is BefSave, then Listed, then the switch to page 2, then ItemLoad. Because
        ' each step exits early on failure, page 2 never appears without a successful save.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                If Listed() = False Then Exit Sub
                '
                TabPage(2)
                '
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        IsAppend = False : Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(sender As Object, e As EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub
End Class
