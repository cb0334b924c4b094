' Lets the user pick receipt lines in two steps. On load, the list grid shows documents for
' ObjectID in the current branch that have R.iApp at least 3, R.iClosed 0 and the IR and PI
' transaction codes. After the user checks documents and presses the grid button, their MRowIDs
' are saved under SessionID and the item grid is filled for that session. The user then checks
' items and presses the pivot button, which saves those pairs under the same SessionID and closes
' the form with OK. Option Compare Text makes string comparisons here case-insensitive, including
' the button-name Select Case.
Option Compare Text
#Region "Imports"

Imports System
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs
Imports Welvotro.AP

#End Region
Public Class PM_frmReceiveGIR


#Region "Variables"
    ''' <summary>
    ''' A new ID is made for each form instance; the saved document selection, the saved item
    ''' selection and Item_Get are all tied to it.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property ObjectID As String
    Public Property IRDate As Date

    Private Property TransID1 As String = "IR"
    Private Property TransID2 As String = "PI"

    ''' <summary>
    ''' Shared by DataFind and ItemLoad; Me_Load gives it the transaction codes before any load
    ''' runs.
    ''' </summary>
    Private Property List As New PM_clsReceiveGet
#End Region

#Region "Private Sub"
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = "IS"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill

        Dim BandLayout As New JS_BandLayout
        With BandLayout
            .GridID = "IR2PI"
            .BandGrid = dgbItem
            .Layout()
        End With
        With dgbItem
            .IsCustomSelection = True
            ' Moves the checkbox selection column to the first visible position in the band.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With

    End Sub

    Private Sub FindBarLoad()

        Dim Find As New JS_Find
        With Find
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_Common.JS_BranchID
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(Find)
            ' The opening parenthesis here is closed by the final line, so the whole fixed
            ' condition is one group; ObjectID has its single quotes doubled to stay inside the
            ' SQL literal.
            .Except = " ((R.iApp>=3) AND (R.iClosed=0)"
            .Except += " AND (R.TransID='" & TransID1 & "')"
            .Except += " AND (R.TransIV='" & TransID2 & "')"
            .Except += " AND (R.ObjectID='" & Replace(ObjectID, "'", "''") & "'))"
            .FindLoad("IS")
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        ' A grid filter, not a query condition, so rows dated after IRDate stay in the data but
        ' are hidden; with IRDate on the 10th, a document dated the 11th is not shown.
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", IRDate)
    End Sub

    ''' <summary>
    ''' Page 1 enables only the grid button to move forward; page 2 enables print to go back and
    ''' pivot to confirm.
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

#Region "Save Data"
    Private Function Listed() As Boolean
        Dim List As New CZ_clsSelectedList
        With List
            .SessionID = SessionID
            .MenuID = TransID1
            ' Clears earlier rows for this session and menu, so pressing the grid button again
            ' replaces the saved selection rather than adding to it.
            .DataDel()

            Dim DataRow As DataRow
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = DataRow("MRowID")
                .DataAdd()
            Next
            Listed = .DataSave()
        End With
    End Function

    Private Function ItemSaved() As Boolean
        Dim List As New CZ_clsItemList
        With List
            .SessionID = SessionID
            ' Clears this session's earlier item rows first, so each confirm saves only the
            ' current checks.
            .DataDel()
            For Each DataRow As DataRow In dgbItem.CheckSelection.SelectedRows
                With .DataAdd
                    .Item("mRowID") = DataRow("IRSMRowID")
                    .Item("dRowID") = DataRow("PODRowID")
                End With
                ' Set on every loop pass, so it ends with the IRID of the last checked row.
                MenuAllow.EntryID = DataRow.Item("IRID")
            Next
            ItemSaved = .DataSave
        End With
    End Function
#End Region

    Private Function BefSave(ByVal iTab As Byte) As Boolean
        ' Cleared first so a message from an earlier failed check does not stay on screen.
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

    Private Sub ItemLoad()
        List.SessionID = SessionID
        List.Item_Get()
        dgcItem.DataSource = List.ItemData
    End Sub

    Private Sub Selected()
        ' The dialog closes only when the check and the save both succeed; otherwise it stays open
        ' with the message shown.
        If Not BefSave(2) Then Exit Sub
        If Not ItemSaved() Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowFull()
        List.TransID1 = TransID1
        List.TransID2 = TransID2

        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickAft
        Select Case sender.Name
            Case "btnPrint" : TabPage(1)
            Case "btnGrid"
                If Not BefSave(1) Then Exit Sub
                ' ItemLoad reads items by SessionID, so the selection must be saved before the
                ' second page is filled.
                If Not Listed() Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

    Private Sub dgbItem_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbItem.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Select Case e.Column.Name
            Case "DevDate"
                Dim DataRow As DataRow = dgbItem.GetDataRow(e.RowHandle)
                ' Lines with a remaining quantity of 0 or less are never highlighted.
                If DataRow.Item("QtyUM1RM") <= 0 Then Exit Sub
                ' DateDiff is negative when DevDate is before today; a DevDate of yesterday gives
                ' -1 and is painted red.
                If DateDiff(DateInterval.Day, Today, CDate(DataRow.Item("DevDate"))) < 0 Then
                    e.Appearance.BackColor = Color.Tomato
                    e.Appearance.BackColor2 = Color.Tomato
                End If
        End Select
    End Sub
End Class
