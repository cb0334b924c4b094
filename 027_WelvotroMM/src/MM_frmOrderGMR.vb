' Builds a two-step picker dialog. The first page lists approved, unclosed rows of transaction
' TransID1 for the current branch. They are narrowed to a RequireDate on or before MRDate and,
' optionally, to ObjectID. The grid button saves the checked rows' MRowID values under SessionID
' and opens the second page, which loads the item rows and may filter them by StageID. The pivot
' button saves the checked items under the same SessionID and closes with OK. Callers set
' TransID1, TransID2, ObjectID, StageID and MRDate before the form loads.
Option Compare Text

Imports DevExpress.Data.Filtering

Public Class MM_frmOrderGMR
    Inherits Libs.JS_Form
#Region "Properties"
    ''' <summary>
    ''' A new ID is made for each form instance unless the caller assigns one, so both saved lists
    ''' are keyed to this dialog.
    ''' </summary>
    Private _SessionID As String = Libs.JS_Funs.JS_NewID()
    Private _TransID1 As String
    Private _TransID2 As String
    Private _ObjectID As String
    Private _StageID As String
    Private _MRDate As Date

    Public Property SessionID As String
        Get
            Return _SessionID
        End Get
        Set(value As String)
            _SessionID = value
        End Set
    End Property
    Public Property TransID1 As String
        Get
            Return _TransID1
        End Get
        Set(value As String)
            _TransID1 = value
        End Set
    End Property
    Public Property TransID2 As String
        Get
            Return _TransID2
        End Get
        Set(value As String)
            _TransID2 = value
        End Set
    End Property
    Public Property ObjectID As String
        Get
            Return _ObjectID
        End Get
        Set(value As String)
            _ObjectID = value
        End Set
    End Property
    Public Property StageID As String
        Get
            Return _StageID
        End Get
        Set(value As String)
            _StageID = value
        End Set
    End Property
    Public Property MRDate As Date
        Get
            Return _MRDate
        End Get
        Set(value As Date)
            _MRDate = value
        End Set
    End Property
#End Region

#Region "Classes"
    ''' <summary>
    ''' Shared loader: DataFind fills ListBind from it, and ItemLoad fills ItemData from it.
    ''' </summary>
    Private Property List As New MM_clsOrderGet
#End Region

    ''' <summary>
    ''' The list layout is keyed by TransID1 and the item layout by the fixed key "MR2MO". Checkbox
    ''' row selection is what GetSelectedRows reads in BefSave, Listed and ItemSaved.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        'Grid Layout
        Dim _Layout As New Libs.JS_GridLayout With {.GridID = TransID1, .GridView = dgvList}
        _Layout.GridLayout()

        'Selection Layout
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        'Grid Layout
        Dim item_Layout As New Libs.JS_GridLayout With {.GridID = "MR2MO", .GridView = dgvItem}
        item_Layout.GridLayout()

        'Selection Layout
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub FindBarLoad()
        ' The default find condition matches BranchID against the current branch.
        Dim _FindDefault As New Libs.JS_Find With {.DataField = "BranchID", .DataFunc = "Like", .DataValue = Libs.JS_BranchID}
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(_FindDefault)
            ' Single quotes in TransID1 are doubled so the value stays inside the SQL literal.
            ' Rows must also have iApp of at least 3 and iClosed equal to 0.
            .Except = "((M.TransID='" & Replace(TransID1, "'", "''") & "') AND (M.iApp>=3) AND (M.iClosed=0))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' The filter is applied to the grid view over the loaded data. For example, with MRDate
    ''' 2024-05-10, a row requiring 2024-05-12 is hidden.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind

        Dim filter1 As CriteriaOperator = CriteriaOperator.Parse("[RequireDate] <= ?", MRDate)

        ' With an empty ObjectID only the date filter applies. Otherwise both filters must hold,
        ' so ObjectID "A1" also keeps "XA12".
        If ObjectID.Equals("") Then
            dgvList.ActiveFilterCriteria = filter1
            Return
        End If

        Dim filter2 As CriteriaOperator = CriteriaOperator.Parse("Contains([ObjectID], ?)", ObjectID)
        dgvList.ActiveFilterCriteria = CriteriaOperator.And(filter1, filter2)
    End Sub
    ''' <summary>
    ''' Page 1 enables only the grid button. Page 2 enables print, which goes back, and pivot, which
    ''' confirms.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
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
    ''' <summary>
    ''' Clears this session and menu's earlier selection, adds one MRowID per checked row, and
    ''' returns whether the save succeeded.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim _List As New AP.CZ_clsSelectedList With {.SessionID = SessionID, .MenuID = TransID1}
        _List.DataDel()

        Dim _Row As DataRow
        For i As Integer = 0 To dgvList.GetSelectedRows().Count - 1
            _Row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))

            _List.MRowID = _Row.Item("MRowID")
            _List.DataAdd()
        Next

        Return _List.DataSave()
    End Function
    ''' <summary>
    ''' Replaces the session's item list with key columns copied from each checked item; VerID is
    ''' stored as dRowID. MenuAllow.EntryID is overwritten on each pass, so the last checked row's
    ''' MRID remains.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim _List As New AP.CZ_clsItemList With {.SessionID = SessionID}
        _List.DataDel()

        For i As Integer = 0 To dgvItem.GetSelectedRows().Count - 1
            Dim _Row As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
            Dim _Add As DataRow = _List.DataAdd()

            With _Add
                .Item("SOMRowID") = _Row.Item("SOMRowID")
                .Item("MPMRowID") = _Row.Item("MPMRowID")
                .Item("MRMRowID") = _Row.Item("MRMRowID")
                .Item("SODRowID") = _Row.Item("SODRowID")
                .Item("dRowID") = _Row.Item("VerID")
                .Item("ViewI3ID") = _Row.Item("ViewI3ID")
                .Item("AbcID") = _Row.Item("AbcID")
                .Item("LotID") = _Row.Item("LotID")
            End With

            MenuAllow.EntryID = _Row.Item("MRID")
        Next

        Return _List.DataSave()
    End Function
    ''' <summary>
    ''' Tab 1 checks the list grid and any other value checks the item grid. The message is cleared
    ''' first so an earlier warning does not linger.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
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
    ''' <summary>
    ''' Runs only after Listed has succeeded, with the same SessionID passed to the loader before
    ''' Item_Get.
    ''' </summary>
    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
        End With

        dgcItem.DataSource = List.ItemData

        ' An empty StageID or "ZZZ" shows every item; any other value keeps only rows with that
        ' StageID.
        If StageID.Equals("") Then Exit Sub
        If StageID.Equals("ZZZ") Then Exit Sub

        dgvItem.ActiveFilterString = "([StageID]='" & StageID & "')"
    End Sub
    ''' <summary>
    ''' Stops without closing if nothing is checked or the save fails.
    ''' </summary>
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub

        DialogResult = DialogResult.OK
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowFull()

        ' The loader gets its transaction IDs before FindBarLoad, which ends with a Find call.
        List.TransID1 = TransID1
        List.TransID2 = TransID2

        Grid()
        FindBarLoad()

        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As System.Object, e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Under Option Compare Text, these button names match regardless of case.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' Moves to page 2 only when rows are checked and their selection has saved.
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub

                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    ''' <summary>
    ''' The pivot button confirms the item selection on page 2.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

End Class
