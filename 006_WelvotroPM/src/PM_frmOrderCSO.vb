' Lets the user check rows in a filtered order list, then check item lines from those orders, and
' saves both selections under one SessionID. On load the grid layouts and find bar are set up, and
' an initial search fills the list. The btnGrid click saves the checked list rows, switches to the
' second page and loads item lines for that session. The pivot click saves the checked item rows
' and closes the form with OK. Item loading reads what the list step saved, so the steps must run
' in that order.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Public Class PM_frmOrderCSO
    Inherits JS_Form
    ''' <summary>
    ''' A new ID per form instance; it is the key that links the saved list rows to the item lines
    ''' loaded from them.
    ''' </summary>
    Public Property SessionID As String = JS_NewID()
    ''' <summary>
    ''' Must be set by the caller before a search, since DataFind uses it as the upper bound on
    ''' OrderDate.
    ''' </summary>
    Public Property SODate As Date
    Private Property TransID2 As String = "PO"
    Private Property TransID1 As String = "SO"
    Private Property List As New PM_clsOrderGet
    Private Sub Grid()
        '=============================LIST============================
        dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Dim iGridLayout As New JS_GridLayout
        With iGridLayout
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            ' Checkbox row selection makes GetSelectedRows return the checked rows that Listed and
            ' BefSave read.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .Columns("OrglAmt").Visible = False
            .Columns("BaseAmt").Visible = False
        End With
        '==============================ITEM===========================
        dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Dim iBandLayout As New JS_BandLayout
        With iBandLayout
            .GridID = "SOCPO"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim iFindBarD As New JS_Find
        With iFindBarD
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(iFindBarD)
            ' A fixed condition handed to the find bar on top of the default BranchID filter: iApp
            ' at least 3, iClosed zero, iSOType positive.
            .Except = "((S.iApp>=3) AND (S.iClosed=0) AND (S.iSOType>0))"
            .FindLoad(TransID1)
            ' Runs the first search, which comes back through FindClick into DataFind.
            .Find()
        End With
    End Sub
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' The date limit is applied as a grid filter after loading, so List still holds rows later
        ' than SODate; they are only hidden.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[OrderDate] <= ?", SODate)
    End Sub
    ''' <summary>
    ''' Page 1 shows the list and enables the grid button. Page 2 shows items and enables print and
    ''' pivot. Any other value changes nothing.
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
        Dim iList As New CZ_clsSelectedList
        With iList
            .SessionID = Me.SessionID
            .MenuID = TransID1
            ' Clears earlier rows for this session and menu first, so pressing the grid button
            ' again replaces the selection instead of adding to it.
            .DataDel()
            For i = 0 To dgvList.GetSelectedRows().Count - 1
                Dim iRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
                .MRowID = iRow("MRowID")
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function
    Private Function ItemSaved() As Boolean
        Dim iList As New CZ_clsItemList
        With iList
            .SessionID = Me.SessionID
            ' Same clearing as in Listed, so only the current item check state is saved.
            .DataDel()
            For Each irw In dgbItem.CheckSelection.SelectedRows
                Dim iRow = iList.DataAdd()
                With iRow
                    .Item("SOMRowID") = irw("SOMRowID")
                    .Item("SODRowID") = irw("SODRowID")
                    .Item("ViewI3ID") = irw("ViewI3ID")
                    ' The remaining quantity column is what gets stored as QtyUM1.
                    .Item("QtyUM1") = irw("QtyUM1RM")
                End With
                ' Overwritten on each pass, so it ends holding the SOID of the last checked row.
                MenuAllow.EntryID = irw("SOID")
            Next
            Return .DataSave
        End With
    End Function
    ''' <summary>
    ''' iTab 1 checks the list grid; any other value checks the item grid.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows().Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgbItem.CheckSelection.SelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub ItemLoad()
        List.SessionID = Me.SessionID
        ' Reads by SessionID, so it only finds rows that Listed has already saved.
        List.ItemCSO_Get()
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Return
        If Not ItemSaved() Then Return
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        List.TransID1 = TransID1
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

    ''' <summary>
    ''' Colours DevDate red for lines with quantity still remaining whose date has passed. For
    ''' example, yesterday gives DateDiff -1 and turns red; today gives 0 and keeps its normal
    ''' colour.
    ''' </summary>
    Private Sub dgbItem_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Return
        If e.RowHandle < 0 Then Return
        Select Case e.Column.Name
            Case "DevDate"
                Dim dr = dgbItem.GetDataRow(e.RowHandle)
                If dr("QtyUM1RM") <= 0 Then Return
                If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
