' A selection dialog in two steps. On load it sets up two checkbox-select grids and a find bar
' with fixed extra conditions, then runs a search whose rows are bound to the first grid and
' filtered to OrderDate on or before SODate. Pressing the grid button checks that rows are ticked,
' stores their MRowID values under SessionID and TransID1, switches to the second page and loads
' item rows for the same SessionID. The pivot button or the append menu item then sets IsAppend,
' stores the ticked items under SessionID and closes the form with OK. Because the item load reads
' what the first step stored, Listed must succeed before ItemLoad runs.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class QC_frmCheckGSO

#Region "Variable - Property"

    ''' <summary>
    ''' Created once per form instance, this value keys both the stored selection and the stored
    ''' item list, so every step and the caller must use the same one.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()

    ''' <summary>
    ''' TransID1 serves as the list grid layout ID, the find bar ID, the MenuID of the stored
    ''' selection and List.TransID1.
    ''' </summary>
    Private Property TransID1 As String = "SO" 'Extended Transaction ID
    Private Property TransID2 As String = "QC" 'Extended Transaction ID

    Public Property ObjectID As String
    Public Property SODate As Date
    ''' <summary>
    ''' The closing action sets this: False for the pivot button, True for the append menu item. It
    ''' is only meaningful after the dialog returns OK.
    ''' </summary>
    Public Property IsAppend As Boolean = False

    Private Property List As New QC_clsCheckGet

#End Region

#Region "Sub - Function"

    Private Sub Grid()
        '**************************************************
        'Grid Load
        '**************************************************
        dgcList.Dock = DockStyle.Fill
        Dim _objGridLayout As New JS_GridLayout
        With _objGridLayout
            .GridID = TransID1
            .GridView = dgvList
            .GridLayout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            ' With checkbox row selection, GetSelectedRows returns the ticked rows that BefSave,
            ' Listed and ItemSaved read.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
        '*************************************************************************************
        '*************************************************************************************
        dgcItem.Dock = DockStyle.Fill
        Dim _objGridLayout1 As New JS_GridLayout
        With _objGridLayout1
            ' The item grid uses its own fixed layout ID instead of TransID1.
            .GridID = "SO2QC"
            .GridView = dgvItem
            .GridLayout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        '**************************************************
        'Find Load
        '**************************************************
        Dim _objFind As New JS_Find
        With _objFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(_objFind)
            ' These conditions on alias S are held in Except, apart from the default BranchID find
            ' added just before.
            .Except = " (S.iApp>=3) AND (S.iClosed=0)"
            .Except &= " AND (S.IsParent=0)"
            .Except &= " AND (S.iSOType<2)"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal _Where As String)
        With List
            .ListLoad(_Where)
        End With
        dgcList.DataSource = List.ListBind
        ' The filter is applied to the grid after binding. If SODate is never set it keeps its
        ' Date default of 1 January year 1, so rows with any later OrderDate are hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", SODate)
    End Sub

    ''' <summary>
    ''' Page 1 enables only the grid button, and page 2 enables only print and pivot. The print
    ''' button is therefore the way back to page 1.
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False
                '*********
                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False
            Case 2
                page1.PageVisible = False
                page2.PageVisible = True
                '*********
                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    Private Function Listed() As Boolean
        Dim _objAP As New CZ_clsSelectedList
        With _objAP
            .SessionID = SessionID
            .MenuID = TransID1
            ' DataDel runs after SessionID and MenuID are set and before any DataAdd.
            .DataDel()
            Dim _row As DataRow
            For i As Int32 = 0 To dgvList.GetSelectedRows.Count - 1
                _row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                ' Each ticked row sets MRowID and then calls DataAdd once. BefSave(1) has already
                ' ensured there is at least one row.
                .MRowID = _row.Item("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim _objAP As New CZ_clsItemList
        With _objAP
            .SessionID = SessionID
            .DataDel()
            Dim _row As DataRow
            Dim _rowIt As DataRow
            For i As Int32 = 0 To dgvItem.GetSelectedRows.Count - 1
                _rowIt = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))
                ' Unlike in Listed, DataAdd here returns a DataRow whose columns are filled
                ' directly from the grid row.
                _row = .DataAdd()
                With _row
                    .Item("SOMRowID") = _rowIt.Item("SOMRowID")
                    .Item("ViewI3ID") = _rowIt.Item("ViewI3ID")
                End With
                ' This is overwritten on every pass, so it ends holding the last ticked row's
                ' SOID. For example, ticked rows with SOID A then B leave B.
                MenuAllow.EntryID = _rowIt.Item("SOID")
            Next
            Return .DataSave()
        End With
    End Function

    Private Function BefSave(ByVal iTab As Byte) As Boolean
        '*****************************************
        JS_PrintBar1.Msg = ""
        ' Tab 1 checks the list grid, and any other value checks the item grid.
        If iTab = 1 Then
            '01. Kiểm tra dữ liệu
            '02. Kiểm tra dữ liệu đã chọn
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            '02. Kiểm tra dữ liệu đã chọn
            If dgvItem.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        '**************************************************
        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .SessionID = SessionID
            .Item_Get()
        End With
        dgcItem.DataSource = List.ItemData
    End Sub

    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        ' The form is closed with OK only after validation and the save both succeed. A failure
        ' leaves it open.
        MyBase.DialogResult = DialogResult.OK
    End Sub

#End Region

#Region "Event"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '****************************************
        'Load
        '****************************************
        List.TransID1 = TransID1
        '****************************************
        'Lưới
        '****************************************
        Grid()
        '****************************************
        'Tìm kiếm
        '****************************************
        FindBarLoad()
        TabPage(1)
        JS_PrintBar1.MenuItemAdd("btnPivot", "mnuAppend", "Chèn thêm vào dữ liệu đã nhập", "Append", My.Resources.Notes2)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_FindBar1.FindClick
        '*********************
        'Lọc dữ liệu
        '*********************
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickAft
        '***********************************
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
                Exit Sub
        End Select
        '***********************************
        If sender.Name = "btnGrid" Then
            ' The order matters: validate, store the selection, then show page 2 and load the
            ' items that depend on the stored selection.
            If Not BefSave(1) Then Exit Sub
            If Not Listed() Then Exit Sub
            TabPage(2)
            ItemLoad()
        End If
        '***********************************
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.ClickPivot
        ' IsAppend is set before Selected, so it is already set when the dialog closes.
        IsAppend = False
        Selected()
    End Sub

    Private Sub JS_PrintBar1_MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles JS_PrintBar1.MenuClick
        IsAppend = True
        Selected()
    End Sub

#End Region

End Class
