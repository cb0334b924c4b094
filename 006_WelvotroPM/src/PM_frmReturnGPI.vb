' A two-step picker dialog: the first tab lists approved PI documents for one object, and the
' second lists their item lines. The find bar's where clause fills the document grid, which is
' then narrowed to documents dated on or before PIDate. Moving forward saves the checked documents
' under SessionID, then loads items through the same List object and SessionID. Confirming saves
' the checked items under that SessionID and closes the form with OK. The caller sets ObjectID,
' OrglID and PIDate before the form loads.
Option Compare Text
Imports Welvotro.Libs

Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid

Public Class PM_frmReturnGPI
    Inherits Welvotro.Libs.JS_Form
    ''' <summary>
    ''' Generated once per form instance, so both saved lists and the item load share one key for
    ''' the whole dialog.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    Public Property ObjectID As String
    Public Property OrglID As String
    Public Property PIDate As Date
    ''' <summary>
    ''' Holds both the document list and the item data, and is configured with TransID1/TransID2 in
    ''' Me_Load before any load.
    ''' </summary>
    Private Property List As New PM_clsReceiveGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim oList As New JS_GridLayout
        With oList
            .GridID = "PI"
            .GridView = dgvList
            .Layout()
        End With
        oList = Nothing
        ' Select
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            ' In quantity-only mode the amount columns are hidden from the document grid.
            If (AP_Shared.DefaultPM.IsOnlyQty) Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With

        ' Mặt hàng: Attach
        dgcItem.Dock = DockStyle.Fill
        Dim oItem As New JS_BandLayout
        With oItem
            .GridID = "PI2PT"
            .BandGrid = dgbItem
            .Layout()
        End With
        oItem = Nothing
        With dgbItem
            .IsCustomSelection = True
            ' Moves the check-box selection column to the first visible position of the first
            ' band.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim FindDef As New JS_Find
        With FindDef
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        Dim FindNull As New JS_Find
        With FindNull
            .DataField = "iClosed"
            .DataFunc = "="
            .DataValue = 0
        End With
        Dim FindDept As New JS_Find
        With FindDept
            .DataField = "OrglID"
            .DataFunc = "Like"
            .DataValue = OrglID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FindDef)
            .FindDefaultAdd(FindNull)
            .FindDefaultAdd(FindDept)
            ' Adds a fixed condition to every search: approval level of at least 3, transaction PI
            ' and the given ObjectID. The outer parentheses opened here close on the next line.
            .Except = " ((G.iApp>=3) AND (G.TransID='PI')"
            ' Single quotes are doubled so a quote inside ObjectID stays within the SQL literal,
            ' for example O'Hara becomes O''Hara.
            .Except += " AND (G.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad("PI")
            .Find()
        End With
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' This client-side grid filter adds to the where clause and hides documents dated after
        ' PIDate.
        dgvList.ActiveFilterCriteria = CriteriaOperator.Parse("[DocumentDate] <= ?", PIDate)
    End Sub
    ''' <summary>
    ''' Tab 1 enables only the grid button, which moves forward. Tab 2 enables print, which moves
    ''' back, and pivot, which confirms.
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
    ''' Earlier entries for this session and menu are deleted first, so clicking forward again
    ''' replaces the selection instead of appending to it. Selected row handles are turned into
    ''' DataRows to read MRowID.
    ''' </summary>
    Private Function Listed() As Boolean
        Dim oSelected As New CZ_clsSelectedList
        With oSelected
            .SessionID = SessionID
            .MenuID = "PI"
            .DataDel()
        End With
        Dim row As DataRow
        For n As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            row = dgvList.GetDataRow(dgvList.GetSelectedRows(n))
            With oSelected
                .MRowID = row("MRowID")
                .DataAdd()
            End With
        Next
        Return oSelected.DataSave()
    End Function
    Private Function ItemSaved() As Boolean
        Dim oItem As New CZ_clsItemList
        With oItem
            .SessionID = SessionID
            .DataDel()
        End With
        ' Earlier item entries for this session were deleted above, so only the currently checked
        ' items are saved.
        For Each row As DataRow In dgbItem.CheckSelection.SelectedRows
            With oItem.DataAdd
                .Item("mRowID") = row("PIMRowID")
                .Item("dRowID") = row("PODRowID")
                .Item("ViewI3ID") = row("ViewI3ID")
            End With
            ' This is reassigned on every row, so after the loop it holds the PIID of the last
            ' checked item.
            MenuAllow.EntryID = row("PIID")
        Next
        Return oItem.DataSave
    End Function
    Private Function BefSave(iTab As Byte) As Boolean
        ' The message is cleared first so a stale warning doesn't stay after a valid click. Tab 1
        ' checks grid selection, and any other value checks the band check-box selection.
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgbItem.CheckSelection.SelectedCount <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
#Region "Source"
    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
#End Region
    ''' <summary>
    ''' DialogResult is set only when validation and the save both succeed; otherwise the form stays
    ''' open with the message shown.
    ''' </summary>
    Private Sub Selected()
        If (Not BefSave(2)) Then Return
        If (Not ItemSaved()) Then Return
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.TransID1 = "PI"
        List.TransID2 = "PT"
        ShowFull()
        Grid()
        FindBarLoad()
        ' Called last so the dialog opens on the document list.
        TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                ' A failed check or failed save leaves the user on tab 1 with items not loaded.
                If (Not BefSave(1)) Then Return
                If (Not Listed()) Then Return
                TabPage(2)
                ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub
End Class
