' Lets the user pick, for a customer's sales order, approved open parent documents and then their
' lines. TransFrom names the document kind (SO here) and drives the layout IDs, the find bar, the
' saved menu and the row field names. ExceptText and DateField give the base filter and the date
' column, so a subclass can reuse the whole flow by setting these three in its constructor. Page 1
' lists documents of the branch, OrglID and ObjectID dated up to SODate. Grid saves the checked
' documents under SessionID and shows their lines, and Pivot saves the checked lines and returns
' OK.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering

''' <summary>
''' Picks the customer's parent orders and their lines for a sales order. The checked lines are saved under SessionID; the caller loads them.
''' SM_frmOrderGSQ is this screen over the quotes (TransFrom).
''' </summary>
Public Class SM_frmOrderGSO
    Inherits Welvotro.Libs.JS_Form
    ''' <summary>
    ''' A new ID for each form. The saved document list and the saved lines are both keyed by it.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    ''' <summary>
    ''' ObjectID goes into the fixed find condition and OrglID into a default find. Both default to
    ''' blank.
    ''' </summary>
    Public Property ObjectID As String = ""
    Public Property OrglID As String = ""
    Public Property SODate As Date = Today
    Private Property List As New SM_clsOrderGet
    ''' <summary>The documents picked from: the grids' layouts, the find bar and the row fields follow them.</summary>
    Protected TransFrom As String = "SO"
    ''' <summary>The find bar's filter before the customer's; the column that SODate (the calling document's date) limits.</summary>
    Protected ExceptText As String = " ((S.iApp>=3) AND (S.iClosed=0) AND (S.IsParent=1)", DateField As String = "OrderDate"

    ''' <summary>
    ''' Layout IDs follow TransFrom: the list uses it as it is, and the lines use TransFrom &amp;
    ''' "2SO", giving SO2SO here and SQ2SO for quotes. Amount columns are hidden in quantity-only
    ''' setups, after the layout has created them.
    ''' </summary>
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransFrom
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            If AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With

        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = TransFrom & "2SO"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' The search defaults to the current branch and the given OrglID, both matched with Like.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim FindDef As New JS_Find
        With FindDef
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        Dim FindOrgl As New JS_Find
        With FindOrgl
            .DataField = "OrglID"
            .DataFunc = "Like"
            .DataValue = OrglID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FindDef)
            .FindDefaultAdd(FindOrgl)
            ' ExceptText must leave one parenthesis open, since the next line closes it after the
            ' ObjectID test. Single quotes in ObjectID are doubled for the SQL literal: A'B
            ' becomes A''B, giving ... AND (ObjectID='A''B')).
            .Except = ExceptText
            .Except &= " AND (ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad(TransFrom)
            .Find()
        End With
    End Sub
    ''' <summary>
    ''' ListLoad fetches with the find bar's where clause. List has its TransID1 set to TransFrom in
    ''' Me_Load.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' Documents dated after the calling document are loaded but hidden.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[" & DateField & "] <= ?", SODate)
    End Sub
    ''' <summary>
    ''' Tab 1 is the document list and tab 2 the lines. The print bar's Grid, Print and Pivot
    ''' buttons act as next, back and confirm, enabled to match.
    ''' </summary>
    Private Sub TabPage(iTab As Byte)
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
    ''' Deletes this session's entries filed under TransFrom, adds one for each checked row's MRowID
    ''' and saves. The result decides whether tab 2 opens.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim oSelected As New CZ_clsSelectedList
        With oSelected
            .SessionID = SessionID
            .MenuID = TransFrom
            .DataDel()
        End With
        For n As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            Dim row As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(n))
            oSelected.MRowID = row("MRowID")
            oSelected.DataAdd()
        Next
        Return oSelected.DataSave()
    End Function
    ''' <summary>
    ''' Field names are built from TransFrom: SO reads SOMRowID, SODRowID and SOID, while SQ reads
    ''' SQMRowID, SQDRowID and SQID. MenuAllow.EntryID ends with the ID of the last checked row.
    ''' </summary>
    Private Function ItemSaved() As Boolean
        Dim oItem As New CZ_clsItemList
        oItem.SessionID = SessionID
        oItem.DataDel()
        For Each row As DataRow In dgbItem.CheckSelection.SelectedRows
            With oItem.DataAdd
                .Item("mRowID") = row(TransFrom & "MRowID")
                .Item("dRowID") = row(TransFrom & "DRowID")
            End With
            MenuAllow.EntryID = row(TransFrom & "ID")
        Next
        Return oItem.DataSave
    End Function
    ''' <summary>
    ''' Step 1 checks the document list; any other value checks the lines. The message is cleared
    ''' first, so a passing check leaves no old warning.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        ElseIf dgbItem.CheckSelection.SelectedCount <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Reads the lines of the documents that Listed saved under SessionID, so it runs only after
    ''' Listed succeeds.
    ''' </summary>
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    ''' <summary>
    ''' Closes with OK only after the lines are saved. Otherwise the form stays on tab 2.
    ''' </summary>
    Private Sub Selected()
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' TransID1 is set first. TransFrom is already final here because a subclass sets it in its
    ''' constructor, which runs before Load.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.TransID1 = TransFrom
        ShowFull()
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' sender is late bound, and its Name tells which print bar button was pressed.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' The chosen documents are saved under SessionID before their lines are read.
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    ''' <summary>
    ''' Pivot on tab 2 confirms the checked lines.
    ''' </summary>
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
End Class
