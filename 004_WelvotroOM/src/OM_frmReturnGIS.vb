' Lets the user pick approved, open documents of type IS and then the items on them, saving both
' picks under one session key. On load the find bar runs a search limited by TransID2, and each
' search fills the top grid, which is also filtered by ISDate and ObjectID. The Grid button saves
' the checked rows and opens page 2 with their items. The Pivot button saves the checked items and
' returns OK. Option Compare Text makes string comparisons here case-insensitive, including the
' button-name Select Case.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports Welvotro.Libs

Public Class OM_frmReturnGIS


    ''' <summary>
    ''' A new ID is made for each form instance. Both saved lists use it as their key, so a caller
    ''' can read it back after OK.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property MRowID As String
    Public Property ObjectID As String
    Public Property ISDate As DateTime
    Public Property TransID2 As String

    ''' <summary>
    ''' This value is used twice: as the TransID condition in the find filter and as the MenuID of
    ''' the saved document list.
    ''' </summary>
    Private Property TransID1 As String = "IS"
    Private Property List As New MM.MM_clsProductGet

    ''' <summary>
    ''' Each grid loads its saved layout by GridID and then gets checkbox multi-select. Listed and
    ''' ItemSaved read those checked rows.
    ''' </summary>
    Private Sub Grid()

        dgcList.Dock = DockStyle.Fill
        Dim objGridViewLayout As New JS_GridLayout() With {
                .GridID = "IS",
                .GridView = dgvList
        }
        objGridViewLayout.Layout()

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With


        dgcItem.Dock = DockStyle.Fill
        Dim objItemViewLayout As New JS_GridLayout() With {
                .GridID = "IS2OT",
                .GridView = dgvItem
        }
        objItemViewLayout.Layout()

        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With


    End Sub
    Private Sub FindBarLoad()
        Dim objFind As New JS_Find()
        With objFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(objFind)
            ' The three pieces make one condition: iApp of at least 3, iClosed zero, and TransID
            ' and TransIV equal to TransID1 and TransID2. The outer brackets open here and close
            ' at the end of the last piece.
            .Except = "((R.iApp>=3) AND (R.iClosed=0)"
            .Except += " AND (R.TransID='" & TransID1 & "')"
            ' Single quotes in TransID2 are doubled so that a value such as O'K keeps the SQL
            ' literal whole.
            .Except += " AND (R.TransIV='" & Replace(TransID2, "'", "''") & "'))"
            .FindLoad("IS")
            .Find()
        End With

    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind

        ' This filter runs in the grid on top of the server-side where clause. If ISDate is the
        ' 10th, a row dated the 11th is hidden, and so is a row with a different ObjectID.
        Dim cri1 As CriteriaOperator = CriteriaOperator.Parse("[DocumentDate] <= ?", ISDate)
        Dim cri2 As CriteriaOperator = CriteriaOperator.Parse("[ObjectID] = ?", ObjectID)
        dgvList.ActiveFilterCriteria = CriteriaOperator.And(cri1, cri2)
    End Sub

    ''' <summary>
    ''' Page 1 enables only the Grid button. Page 2 enables Print, which goes back to page 1, and
    ''' Pivot, which confirms the items.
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

    Private Function Listed() As Boolean

        ' This clears the session's earlier entries for this menu and adds the MRowID of each
        ' checked row. It returns the result of DataSave, so a failed save keeps the form on page
        ' 1.
        Dim myData As New AP.CZ_clsSelectedList()
        With myData
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()
            For i = 0 To dgvList.GetSelectedRows().Count - 1 Step 1
                Dim dr As DataRow
                ' GetSelectedRows returns view row handles. GetDataRow turns each handle into its
                ' DataRow.
                dr = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
                .MRowID = dr("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With

    End Function
    Private Function ItemSaved() As Boolean

        Dim myData As New AP.CZ_clsItemList()
        With myData
            .SessionID = SessionID
            .DataDel()
            For i = 0 To dgvItem.GetSelectedRows().Count - 1 Step 1
                Dim dr As DataRow
                dr = dgvItem.GetDataRow(dgvItem.GetSelectedRows()(i))
                ' The columns are not copied by name. MOfRowID goes to dRowID, IRMRowID goes to
                ' MRMRowID, and ViewF3ID goes to ViewW3ID.
                With .DataAdd()
                    .Item("dRowID") = dr("MOfRowID")
                    .Item("MPMRowID") = dr("MPMRowID")
                    .Item("MOMRowID") = dr("MOMRowID")
                    .Item("MRMRowID") = dr("IRMRowID")
                    .Item("SODRowID") = dr("SODRowID")
                    .Item("ViewW3ID") = dr("ViewF3ID")
                    .Item("ViewI3ID") = dr("ViewI3ID")
                    .Item("AbcID") = dr("AbcID")
                    .Item("LotID") = dr("LotID")
                End With
                ' This is overwritten on each pass, so after the loop it holds the ISID of the
                ' last checked row.
                MenuAllow.EntryID = dr("ISID")
            Next
            Return .DataSave()
        End With
    End Function
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        ' A tab of 1 checks the document grid. Any other value checks the item grid.
        If iTab = 1 Then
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
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData

        ' Only items whose QtyUM1RM is above zero are shown. Rows at zero or below stay hidden.
        Dim cri1 As CriteriaOperator = CriteriaOperator.Parse("[QtyUM1RM] > ?", 0)
        dgvItem.ActiveFilterCriteria = cri1
    End Sub

    Private Sub Selected()
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()

        ' List gets its keys before FindBarLoad starts the first search.
        List.TransID1 = TransID1
        List.TransID2 = TransID2
        List.MRowID = MRowID

        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            ' The selection is saved before page 2 opens and ItemLoad runs.
            Case "btnGrid"
                If Not BefSave(1) Then Return
                If Not Listed() Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

End Class
