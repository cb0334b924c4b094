' Lets the user pick IS documents for one object and then individual item lines from them, saving
' the checked lines into a session-keyed item list. On load the find bar is limited to records
' with iApp of at least 3, iClosed 0, TransID IS, TransIV PT and the given ObjectID, and found
' rows are shown only up to ISDate. The print bar's buttons drive a two-step flow: btnGrid saves
' the checked documents under SessionID and opens page 2 with their items, btnPrint returns to
' page 1, and the pivot button saves the checked items and closes with OK. Option Compare Text
' makes the Select Case name matches below case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base

Public Class PM_frmReturnGIS
    Inherits Libs.JS_Form

    ''' <summary>
    ''' A new ID per form instance; it keys both saved lists and is handed to List before items are
    ''' fetched, so the two steps share one session.
    ''' </summary>
    Public Property SessionID As String = Libs.JS_Funs.JS_NewID
    Public Property ObjectID As String
    Public Property ISDate As Date

    Private Property TransID1 As String = "IS"
    Private Property TransID2 As String = "PT"

    ''' <summary>
    ''' Holds both the page 1 document results and the page 2 item rows.
    ''' </summary>
    Private Property List As New PM_clsReceiveGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim clsGridLayOut As New Libs.JS_GridLayout
        With clsGridLayOut
            .GridID = TransID1
            .GridView = Me.dgvList
            .Layout()
        End With
        With Me.dgvList
            ' Rows are chosen by check boxes, with the header select-all box hidden, so the user
            ' must tick documents one by one.
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        Dim dgbLayout As New Libs.JS_BandLayout
        With dgbLayout
            .GridID = "IS2PT"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' Moves the selection check column to the first visible position in the first band.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim clsFind As New Libs.JS_Find
        With clsFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_BranchID
        End With
        With Me.JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(clsFind)

            ' The opening parenthesis here is closed by the final "))" in the ObjectID clause, so
            ' the four conditions form one grouped expression.
            .Except = " ((R.iApp>=3) AND (R.iClosed=0)"
            .Except &= " AND (R.TransID='" & TransID1 & "')"
            .Except &= " AND (R.TransIV='" & TransID2 & "')"
            ' Single quotes are doubled, so an ObjectID of A'B becomes 'A''B' inside the literal.
            .Except &= " AND (R.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' Rows are loaded in full and then hidden by a grid filter, so documents dated after
        ' ISDate stay in List but are not visible.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", ISDate)
    End Sub

    ''' <summary>
    ''' Page 1 enables only the Grid button (go forward); page 2 enables Print (go back) and Pivot
    ''' (confirm).
    ''' </summary>
    Private Sub TabPage(ByVal iTab As Byte)
        Select Case iTab
            Case 1
                Me.page1.PageVisible = True
                Me.page2.PageVisible = False

                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False

            Case 2
                Me.page1.PageVisible = False
                Me.page2.PageVisible = True

                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True
        End Select
    End Sub

    Private Function Listed() As Boolean
        Dim clsList As New AP.CZ_clsSelectedList
        With clsList
            .SessionID = SessionID
            .MenuID = TransID1
            .DataDel()

            ' Each checked row's MRowID is added under this SessionID and the IS menu code before
            ' a single save.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim dr As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = dr("MRowID")
                .DataAdd()
            Next i

            Return .DataSave
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim clsList As New AP.CZ_clsItemList
        With clsList
            .SessionID = SessionID
            .DataDel()

            ' Each checked item row maps IRSMRowID to mRowID and PODRowID to dRowID.
            For Each dr As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd()
                    .Item("mRowID") = dr("IRSMRowID")
                    .Item("dRowID") = dr("PODRowID")
                End With
                ' Overwritten on each pass, so it ends holding the ISID of the last checked row.
                MenuAllow.EntryID = dr("ISID")
            Next

            Return .DataSave
        End With
    End Function

    ''' <summary>
    ''' Tab 1 checks the document grid and tab 2 the item grid; on an empty selection it shows the
    ''' message on the print bar and returns False.
    ''' </summary>
    Private Function BefSave(ByVal iTab As Byte) As Boolean
        JS_PrintBar1.Msg = ""
        If iTab = 1 Then
            If Not dgvList.GetSelectedRows.Count > 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If Not dgbItem.CheckSelection.SelectedCount > 0 Then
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
    End Sub

    Private Sub Selected()
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowFull()

        ' List receives both codes before the grid and find bar are set up, ahead of any ListLoad
        ' or Item_Get call.
        List.TransID1 = TransID1
        List.TransID2 = TransID2

        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        ' Going forward requires at least one checked document and a successful save; only then
        ' does page 2 appear and its items load.
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                If Not Listed() Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative handles are not data rows, so GetDataRow below is only reached for real rows.
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim dr As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Lines with no remaining quantity are never highlighted.
                If dr("QtyUM1RM") <= 0 Then Exit Sub

                ' DateDiff is negative when DevDate is before today; a date one day past gives -1
                ' and the cell is painted Tomato.
                If DateDiff(DateInterval.Day, Today, dr("DevDate")) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
