' Lets the user pick order lines in two steps inside a dialog. Page one shows a checkbox list
' loaded through the find bar, limited to the current branch, the fixed condition and entries
' dated no later than PCDate. The grid button saves the ticked rows' MRowID values under SessionID
' and opens page two with item rows fetched for that same SessionID. The pivot button saves the
' ticked item pairs and closes with OK, while the print button returns to page one. The caller
' sets ObjectID and PCDate before showing the form, since load and filtering read them.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Public Class PM_frmOrderGPC
    ''' <summary>
    ''' A new ID is made for each form instance and keys both saved lists and the item fetch, so the
    ''' two pages stay tied to one another.
    ''' </summary>
    Property SessionID As String = JS_NewID()
    Property ObjectID As String
    Property PCDate As Date
    Private Property List As New PM_clsOrderGet
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "PC"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = "PC2PO"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' Puts the custom checkbox column first, after the stored layout has placed the other
            ' columns.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim oFind As New JS_Find
        With oFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oFind)
            ' Besides the user's own criteria, the find bar always adds this condition on iApp and
            ' iClosed.
            .Except = "(P.iApp>=3) AND (P.iClosed=0)"
            .FindLoad("PC")
            .Find()
        End With
    End Sub
    Private Sub DataFind(where As String)
        Call List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' Rows entered after PCDate stay loaded but are hidden by the view filter. For example, a
        ' row dated one day after PCDate is not shown.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[EntryDate] <= ?", PCDate)
    End Sub
    ''' <summary>
    ''' Only one page is visible at a time, and the print bar's buttons are switched to suit it:
    ''' grid on page one, print and pivot on page two.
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
        With New CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = "PC"
            ' DataDel is called before any DataAdd on each pass, so repeated clicks start again
            ' from the current selection.
            .DataDel()
            Dim mRow As DataRow
            For i = 0 To dgvList.GetSelectedRows().Count - 1
                mRow = dgvList.GetDataRow(dgvList.GetSelectedRows()(i))
                .MRowID = mRow("MRowID")
                .DataAdd()
            Next
            Return .DataSave()
        End With
    End Function
    Private Function ItemSaved() As Boolean
        With New CZ_clsItemList
            .SessionID = SessionID
            .DataDel()
            For Each mRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("mRowID") = mRow("PCMRowID")
                    .Item("dRowID") = mRow("PRDRowID")
                End With
                ' Assigned on every row, so EntryID ends up holding the PCID of the last selected
                ' row.
                MyBase.MenuAllow.EntryID = mRow("PCID")
            Next
            Return .DataSave()
        End With
    End Function
    ''' <summary>
    ''' Shared by both steps: iTab 1 checks the list grid and any other value checks the item grid's
    ''' checkbox selection, putting the message on the print bar when nothing is ticked.
    ''' </summary>
    Private Function BefSave(iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If dgvList.GetSelectedRows().Count <= 0 Then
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

    Private Sub ItemLoad()
        List.SessionID = SessionID
        Call List.Item_Get(False)
        dgcItem.DataSource = List.ItemData
    End Sub
    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        List.TransID1 = "PC"
        List.ObjectID = ObjectID

        MyBase.ShowFull()

        Call Grid()
        Call FindBarLoad()

        Call TabPage(1)
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' sender.Name is resolved at run time, and Option Compare Text makes these matches
        ' case-insensitive.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)

            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub

                TabPage(2)

                Call ItemLoad()
        End Select
    End Sub
    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow is not called for them.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.Name
            Case "DevDate"
                Dim mRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Rows whose QtyUM0RM is 0 or less are never highlighted.
                If mRow("QtyUM0RM") <= 0 Then Exit Sub
                ' A negative day count means DevDate is before today. For example, a DevDate two
                ' days ago gives -2, so the cell turns Tomato.
                If DateDiff(DateInterval.Day, Today, mRow("DevDate")) < 0 Then
                    With e.Appearance
                        .BackColor = Color.Tomato
                        .BackColor2 = Color.Tomato
                    End With
                End If
        End Select
    End Sub
End Class
